' Runs one up/download session with a product over a serial port, either wired directly or dialled
' through a modem, and shows its progress on this user control. StartUpDownload opens and
' configures the port. On a direct link it sends an identity request at once. On a modem link it
' hands dialling to ModemComms and waits for that object's Connected state. A single one-shot
' timer drives the rest: every packet sent arms tmrRetry, a valid reply stops it and its handler
' schedules the next step, and a tick either resends the current CommFunctionState, retries the
' modem, or ends the session, depending on CommsState. The work is a queue of UDLCommsFunction
' steps whose front item is the current one and which GetNextUDLCommsFunction pops. CommsState,
' CommFunctionState, the 0/1 sequence number and the shared data buffers tie the methods together,
' and every packet in or out is logged to swDebugFile.
Imports System.IO
Imports System.IO.Ports
Imports System.Threading


Public Class pageUDLoad
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised with True by CompleteCommsFunction when a modem session finishes a function and the
    ''' link stays up, and with False by UDLEnd once the port has been closed.
    ''' </summary>
    Public Event UpDownLoadComplete(ByVal blnConnected As Boolean)
    ''' <summary>
    ''' Carries the current baud rate as text (an empty string when the session ends) or connection
    ''' text forwarded from the modem.
    ''' </summary>
    Public Event UpDownLoadStatus(ByVal StatusMessageType As StatusMessageTypes, ByVal StatusMessage As String)

    Public Enum StatusMessageTypes
        Connection
        BaudRate
    End Enum

    ''' <summary>
    ''' Opened for append when the control loads and closed by StopTimersCloseDebugFile. Every debug
    ''' writer below flushes, so the log survives a crash mid-session.
    ''' </summary>
    Private swDebugFile As StreamWriter

    ''' <summary>
    ''' Delays in milliseconds between taking a reply and sending the next packet. This one is the
    ''' modem default, and the product can override it through ModemCommsReceiveTransmitGap.
    ''' </summary>
    Const ModemCommsReceiveTransmitGap As Integer = 1400
    ''' <summary>
    ''' Besides being the direct-link default gap, this value is used as a short delay before the
    ''' Complete state. Its value of 100 is also passed to UpdateProgressDisplay, where it shows as
    ''' 100%.
    ''' </summary>
    Const DefaultDirectConnectReceiveTransmitGap As Integer = 100

    ''' <summary>
    ''' Retry timeouts: the modem value is also the fixed wait after a callback request, and the
    ''' direct value is used for every direct-link packet.
    ''' </summary>
    Const ModemCommsRetryTime As Integer = 4000
    Const DIRECT_CONNECT_RETRY_TIME As Integer = 400

    ''' <summary>
    ''' Short wait for an identity reply while auto-baud is active, so that each unanswered request
    ''' quickly moves on to the next rate in the list.
    ''' </summary>
    Const AutoBaudRateRetryTime As Integer = 150

    ''' <summary>
    ''' The packet step that is currently outstanding. SendCommFunctionState builds its packet,
    ''' SendingPacket picks its timeout, and ProcessReceivedPacket routes the reply by it. Idle
    ''' matches no case in any of these, so a retry while Idle sends nothing.
    ''' </summary>
    Private Enum CommFunctionStates
        Idle
        RequestIdentity
        VerifyClientCode
        RequestCallback
        RequestMemoryMappedData
        RequestSingleStructuredData
        RequestPolledStructuredData
        RequestSaveDataToEeprom
        SendMemoryMappedData
        SendSingleStructuredData
        SendPolledStructuredData
        SendReprogramEnquiry
        SendReprogramRequest
        SendReprogramData
        SendReprogramDataEnd
        ProductHangUp
        Complete
    End Enum

    Private CommFunctionState As CommFunctionStates

    Dim strFilePath As String
    ''' <summary>
    ''' Alternates between 0 and 1. It is stamped on each outgoing packet and passed to PacketValid
    ''' to check replies, and it is flipped after each valid reply.
    ''' </summary>
    Dim intSequenceNumber As Integer
    ''' <summary>
    ''' Timeout for identity and client-code packets, set per connection type in StartUpDownload.
    ''' </summary>
    Dim intRetryTime As Integer
    Dim intReceiveTransmitGap As Integer
    ''' <summary>
    ''' Counts timer-driven sends of the current step. RetryProductCommand stops resending once it
    ''' reaches 10, and each expected reply resets it to 0.
    ''' </summary>
    Dim intRetryErrorCount As Integer
    ''' <summary>
    ''' Set when the product acknowledges a callback request. When the modem later reports
    ''' NotConnected, the session waits for the call back instead of ending, and the next connection
    ''' starts at VerifyClientCode.
    ''' </summary>
    Dim blnWaitForCallBack As Boolean

    ''' <summary>
    ''' Recreated for each memory-mapped step. It supplies the next start address and block length,
    ''' records what has been transferred, and reports completion and percentage.
    ''' </summary>
    Dim cAddressManager As clsAddressManager
    ''' <summary>
    ''' The packet being assembled from incoming bytes, possibly across several ReceivedData calls.
    ''' Nothing means the next bytes start a fresh packet.
    ''' </summary>
    Dim RxPacket As clsPacket

    Dim oProduct As ILorroTix

    ''' <summary>
    ''' Supplied by the caller of StartUpDownload and shared with ModemComms, which is built on the
    ''' same port.
    ''' </summary>
    Dim SerialPort1 As SerialPort
    Dim WithEvents oModem As ModemComms

    Private Enum ProductCommsStates
        NotConnected
        ReceivedPanelType
        ReceivedValidation
        ReadyForCommFuntion
        Disconnected
    End Enum

    Private Enum CommsConnectionTypes
        Modem
        DirectConnect
    End Enum

    ''' <summary>
    ''' Decides what a timer tick does: NotConnected retries the modem, Connected resends the
    ''' product step, and Complete ends the session. ReceivedData also uses it, passing bytes to the
    ''' modem unless the state is Connected.
    ''' </summary>
    Private Enum CommsStates
        NotConnected
        Connected
        Complete
    End Enum
    Private CommsState As CommsStates

    ''' <summary>
    ''' Each value maps to a status-bar string in DisplayProductCommsStatus.
    ''' </summary>
    Private Enum StatusTypes
        ProductNotCommunicating
        InitialisingCommPort
        ConnectingToPanel
        CheckingPanelType
        RequestingPanelToCallback
        WaitingForCallback
        ConnectedVerifyingClientCode
        VerifyingClientCode
        ReceivingDataFromProduct
        ReceivingDataFromPanelComplete
        ReceivingStatusDataFromProduct
        ReceivingEventsFromPanel
        SendingDataToPanel
        SendingDataToPanelSave
        SendingSmartHouseControlCommand
        HangUpPanel
        Complete
    End Enum

    ''' <summary>
    ''' Fixed progress-bar percentages. Memory-mapped transfers scale between Verified and the
    ''' step's MaximumPercentComplete.
    ''' </summary>
    Private Enum ProgressValues
        Start = 0
        Connected = 5
        Validated = 10
        Verified = 15
        ReceivedEventsTime = 20
        SendCompleteSaveData = 90
        FunctionComplete = 95
        Complete = 100
    End Enum

    ''' <summary>
    ''' For memory-mapped reads, a buffer sized to the highest address and filled block by block.
    ''' For sends and structured sends, the product's encoded bytes.
    ''' </summary>
    Private bytProductData As Byte()
    Private strXMLData As String
    ''' <summary>
    ''' Collects the records from structured-data replies before they are handed to the product.
    ''' </summary>
    Private lstProductData As List(Of Byte())

    ''' <summary>
    ''' Loaded from the product on the first auto-baud attempt and then cycled through. Both the
    ''' list and its index persist for the life of the control.
    ''' </summary>
    Private AutoBaudRateList As List(Of Integer)
    Private intAutoBaudRateIndex As Integer
    Private blnAutoBaudRate As Boolean

    ''' <summary>
    ''' Queue of steps for the current function. Item 0 is always the step in progress, and it is
    ''' removed only when that step finishes.
    ''' </summary>
    Private UDLCommsFunctionList As List(Of UDLCommsFunction)

    Private UDLFunction As clsCustomer.ZenritroCommsFunctions

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Must be called before StartUpDownload, because almost every step reads settings or data from
    ''' oProduct.
    ''' </summary>
    Friend Sub setProduct(ByRef Product As ILorroTix)
        oProduct = Product
    End Sub

    Private Sub pageUDLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Opened in append mode, so each session's log follows the previous one in the same file.
        swDebugFile = New StreamWriter(DebugFileName, True)
    End Sub

    ''' <summary>
    ''' Starts a function. If a modem link is still Connected from an earlier function, it skips all
    ''' port and dialling setup and starts the new function's step list immediately.
    ''' </summary>
    Public Sub StartUpDownload(ByVal CommsSerialPort As SerialPort, ByVal UpDownloadFunction As clsCustomer.ZenritroCommsFunctions)
        UDLFunction = UpDownloadFunction

        If CommsState = pageUDLoad.CommsStates.Connected Then
            CommenceZenritroCommsFunction(0)
            Exit Sub
        End If

        SerialPort1 = CommsSerialPort

        Dim intBaudRate As Integer

        UpdateProgressDisplay(ProgressValues.Start)

        intSequenceNumber = 0
        DisplayProductCommsStatus(StatusTypes.InitialisingCommPort)
        Try
            ' An already-open port is dropped (RTS and DTR cleared, then closed), followed by a
            ' 200 ms pause with DoEvents so the UI keeps painting. SerialPort refuses a PortName
            ' change while open, so the close must come first.
            If SerialPort1.IsOpen Then
                SerialPort1.RtsEnable = False
                SerialPort1.DtrEnable = False
                SerialPort1.Close()
                System.Windows.Forms.Application.DoEvents()
                Thread.Sleep(200)
            End If

            If Not SerialPort1.IsOpen Then
                SerialPort1.PortName = My.Settings.SerialPort
                SerialPort1.DataBits = 8
                SerialPort1.Parity = Ports.Parity.None
                SerialPort1.StopBits = Ports.StopBits.One

                If cCustomer.DirectConnect Then
                    ' Direct links take their baud rate from the product, defaulting to 9600. A
                    ' stored rate of 0 switches on auto-baud.
                    intBaudRate = CInt(oProduct.getValue(ILorroTix.ValueTypes.DirectConnectBaudRate, 9600))
                    ' use zero for this value to indicate autobaudrate
                    If intBaudRate = 0 Then
                        blnAutoBaudRate = True
                        ' 9600 only opens the port. With auto-baud on, setAutoBaudRate replaces
                        ' the rate before every identity request.
                        intBaudRate = 9600
                    Else
                        blnAutoBaudRate = False
                    End If
                Else
                    ' The link from the PC to the modem always runs at 19200. The modem's own line
                    ' rate is set separately below.
                    intBaudRate = 19200
                End If

                SerialPort1.BaudRate = intBaudRate
                RaiseEvent UpDownLoadStatus(StatusMessageTypes.BaudRate, SerialPort1.BaudRate.ToString)

                SerialPort1.Open()
                ' Stale bytes are discarded before anything is sent. A threshold of 1 makes
                ' SerialPort raise DataReceived for each byte that arrives, so partial packets
                ' reach ReceivedData.
                SerialPort1.DiscardInBuffer()
                SerialPort1.ReceivedBytesThreshold = 1
                SerialPort1.RtsEnable = True
                SerialPort1.DtrEnable = True
            End If

            ' A ModemComms object is created once and reused by later sessions. It receives the
            ' log writer and the product's modem line rate, which defaults to 300.
            If Not cCustomer.DirectConnect Then
                If oModem Is Nothing Then
                    oModem = New ModemComms(CommsSerialPort)
                End If
                oModem.DebugFile = swDebugFile
                oModem.ModemBaudRate = CInt(oProduct.getValue(ILorroTix.ValueTypes.ModemBaudRate, 300))
                ' With no modem answering, the session is marked Complete and a 100 ms timer is
                ' armed. Its tick runs UDLEnd, which closes the port and raises
                ' UpDownLoadComplete(False).
                If Not oModem.ModemExists() Then
                    CommsState = pageUDLoad.CommsStates.Complete
                    DisplayCommsGraphics(ConnectDisplay.ConnectStatusTypes.ModemNotOperating)
                    Application.DoEvents()
                    MessageBox.Show("Modem is not operating. Check your modem.", "Modem not operating", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    setTimeOut(DefaultDirectConnectReceiveTransmitGap)
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Any failure while opening or configuring the port (a missing or busy port, for
            ' example) ends the session through the same Complete-then-timer route.
            MessageBox.Show(ex.Message)
            CommsState = pageUDLoad.CommsStates.Complete
            setTimeOut(DefaultDirectConnectReceiveTransmitGap)
            Exit Sub
        End Try

        ' Blank lines and a banner separate this session from earlier ones in the appended log.
        swDebugFile.WriteLine()
        swDebugFile.WriteLine()
        swDebugFile.WriteLine("===== NEW UP/DOWNLOAD ===")

        ' initialise direct connect or modem settings
        '
        If cCustomer.DirectConnect Then
            ' Direct links need no dialling. The session counts as Connected at once, and a delay
            ' of 0 sends the identity request synchronously, which in turn arms the first timeout.
            intRetryTime = DIRECT_CONNECT_RETRY_TIME
            intReceiveTransmitGap = CInt(oProduct.getValue(ILorroTix.ValueTypes.DirectConnectReceiveTransmitGap, DefaultDirectConnectReceiveTransmitGap))

            DisplayProductCommsStatus(StatusTypes.ConnectingToPanel)
            DisplayProductCommsText("Connecting to Product")
            DisplayCommsGraphics(ConnectDisplay.ConnectStatusTypes.StartDirectConnect)

            CommsState = pageUDLoad.CommsStates.Connected
            InitiateSendCommFunctionState(CommFunctionStates.RequestIdentity, 0)
        Else
            ' Modem links wait up to 4000 ms per packet and use the product's receive-transmit
            ' gap, defaulting to 1400 ms.
            intRetryTime = ModemCommsRetryTime
            intReceiveTransmitGap = CInt(oProduct.getValue(ILorroTix.ValueTypes.ModemCommsReceiveTransmitGap, ModemCommsReceiveTransmitGap))

            ' The manual dial-control panel is shown only for the fax-defeat and cellular-callback
            ' schemes.
            If cCustomer.DialScheme = clsCustomer.DialSchemes.FaxDefeat Then
                DisplayManualFaxDefeat()
            ElseIf cCustomer.DialScheme = clsCustomer.DialSchemes.CellularCallback Then
                DisplayManualCelularCallback()
            End If

            ' Stays NotConnected while dialling, so timer ticks and received bytes go to the modem
            ' until it raises a Connected state, which NewModemConnection handles.
            CommsState = pageUDLoad.CommsStates.NotConnected
            oModem.ManualDialControl = chkEnableManualDialControl.Checked
            oModem.StartNewConnection(cCustomer.AlarmPhoneNumber, cCustomer.DialScheme)
        End If
    End Sub

    ''' <summary>
    ''' Picks the rate for the next identity request. The first call loads the list and uses index
    ''' 0, and each later call advances by one, wrapping at Count. With the list {9600, 19200,
    ''' 38400}, successive calls give 9600, 19200, 38400, 9600. It runs before every identity send,
    ''' including timer retries, so each 150 ms timeout tries a new rate.
    ''' </summary>
    Public Sub setAutoBaudRate()
        If AutoBaudRateList Is Nothing Then
            AutoBaudRateList = CType(oProduct.getValue(ILorroTix.ValueTypes.AutoBaudRates, Nothing), List(Of Integer))
            intAutoBaudRateIndex = 0
        Else
            intAutoBaudRateIndex += 1
            If intAutoBaudRateIndex = AutoBaudRateList.Count Then
                intAutoBaudRateIndex = 0
            End If
        End If
        SerialPort1.BaudRate = AutoBaudRateList(intAutoBaudRateIndex)
        RaiseEvent UpDownLoadStatus(StatusMessageTypes.BaudRate, SerialPort1.BaudRate.ToString)
    End Sub

    ''' <summary>
    ''' Translates the requested function into its ordered step list. Receiving events first writes
    ''' the events time and then requests the history. Sending a keypad string sends it and then
    ''' reads back status. The others are single steps.
    ''' </summary>
    Public Sub CreateUDLCommsFunctionList(ByVal UpDownloadFunction As clsCustomer.ZenritroCommsFunctions)
        UDLCommsFunctionList = New List(Of UDLCommsFunction)
        Select Case UpDownloadFunction
            Case clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.EepromData, LorroTix.ProductDataTypes.EventsTime, 20))
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData, LorroTix.ProductDataTypes.EventsHistoryData))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveDataFromProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEepromData, LorroTix.ProductDataTypes.ProgramOptionsData))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveStatusFromProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData, LorroTix.ProductDataTypes.ProductStatus))
            Case clsCustomer.ZenritroCommsFunctions.SendDataToProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.EepromData, LorroTix.ProductDataTypes.ProgramOptionsData))
            Case clsCustomer.ZenritroCommsFunctions.SendTimeToProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.EepromData, LorroTix.ProductDataTypes.ProductTime))
            Case clsCustomer.ZenritroCommsFunctions.RemoteControl
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SmartHouseControl, LorroTix.ProductDataTypes.SmartHouseControlCommand))
            Case clsCustomer.ZenritroCommsFunctions.SendKeypadStringToProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.KeypadString, LorroTix.ProductDataTypes.KeypadCommand, 50))
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData, LorroTix.ProductDataTypes.ProductStatus, 95))
            Case clsCustomer.ZenritroCommsFunctions.HangUp
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.HangUp, LorroTix.ProductDataTypes.NoDataType, DefaultDirectConnectReceiveTransmitGap))
        End Select
    End Sub

    Private Sub CommenceZenritroCommsFunction(ByVal intTransmitDelay As Integer)
        ' Logs the customer's current function, then builds this function's step list.
        DebugFileCommenceFunction(cCustomer.UDLFunction)

        ' A product that built its own step list asks with CommsFunctionList. Every other function
        ' builds one from UDLFunction.
        If UDLFunction = clsCustomer.ZenritroCommsFunctions.CommsFunctionList Then
            ' A product that built its own step list asks with CommsFunctionList, and that list is
            ' taken from the product as is.
            UDLCommsFunctionList = CType(oProduct.getValue(ILorroTix.ValueTypes.UDLCommsFunctionList, Nothing), List(Of UDLCommsFunction))
        Else
            CreateUDLCommsFunctionList(UDLFunction)
        End If

        CommenceNextZenritroCommsFunction(intTransmitDelay)
    End Sub

    ''' <summary>
    ''' Starts the queue's front step. Request steps reset the receive buffers, and send steps
    ''' encode the product data first. The delay applies to the first packet of the step. A command
    ''' not listed here changes nothing, leaving the timer as it was.
    ''' </summary>
    Private Sub CommenceNextZenritroCommsFunction(ByVal intTransmitDelay As Integer)
        Select Case UDLCommsFunctionList(0).CommsCommand
            Case clsPacket.PacketCommands.RequestEepromData, clsPacket.PacketCommands.RequestEventsData
                UpdateProgressDisplay(ProgressValues.Verified)
                ResetReceiveData(UDLCommsFunctionList(0).DataType)
                InitiateSendCommFunctionState(CommFunctionStates.RequestMemoryMappedData, intTransmitDelay)
            ' Memory-mapped sends, events data, smart-house commands and keypad strings all go out
            ' through the same address-managed send path.
            Case clsPacket.PacketCommands.EepromData, clsPacket.PacketCommands.EventsData, clsPacket.PacketCommands.SmartHouseControl, clsPacket.PacketCommands.KeypadString
                UpdateProgressDisplay(ProgressValues.Verified)
                ' ResetSendData fails only when the product returns no encoded data. In that case
                ' nothing is sent and the session ends through DataEncodingError.
                If Not ResetSendData(UDLCommsFunctionList(0).DataType) Then
                    ' Error Encoding product data
                    DataEncodingError()
                Else
                    InitiateSendCommFunctionState(CommFunctionStates.SendMemoryMappedData, intTransmitDelay)
                End If
            Case clsPacket.PacketCommands.RequestSingleStructuredData
                UpdateProgressDisplay(ProgressValues.Verified)
                ResetStructuredData(UDLCommsFunctionList(0))
                InitiateSendCommFunctionState(CommFunctionStates.RequestSingleStructuredData, intTransmitDelay)
            Case clsPacket.PacketCommands.SendSingleStructuredData
                UpdateProgressDisplay(ProgressValues.Verified)
                If Not ResetStructuredData(UDLCommsFunctionList(0)) Then
                    ' Error Encoding product data
                    DataEncodingError()
                Else
                    InitiateSendCommFunctionState(CommFunctionStates.SendSingleStructuredData, intTransmitDelay)
                End If
            Case clsPacket.PacketCommands.RequestPolledStructuredData
                UpdateProgressDisplay(ProgressValues.Verified)
                ResetStructuredData(UDLCommsFunctionList(0))
                InitiateSendCommFunctionState(CommFunctionStates.RequestPolledStructuredData, intTransmitDelay)
            Case clsPacket.PacketCommands.SendPolledStructuredData
                UpdateProgressDisplay(ProgressValues.Verified)
                If Not ResetStructuredData(UDLCommsFunctionList(0)) Then
                    ' Error Encoding product data
                    DataEncodingError()
                Else
                    InitiateSendCommFunctionState(CommFunctionStates.SendPolledStructuredData, intTransmitDelay)
                End If

            ' Saving to EEPROM has no data to prepare, so the progress bar is left where the
            ' previous step put it.
            Case clsPacket.PacketCommands.SaveEeprom
                InitiateSendCommFunctionState(CommFunctionStates.RequestSaveDataToEeprom, intTransmitDelay)

            Case clsPacket.PacketCommands.HangUp
                UpdateProgressDisplay(ProgressValues.FunctionComplete)
                ' The wait cursor signals that the hang-up is under way. It is reset when the
                ' modem reports NotConnected and the button changes to Close.
                Me.btnHangUp.Cursor = System.Windows.Forms.Cursors.WaitCursor
                InitiateSendCommFunctionState(CommFunctionStates.ProductHangUp, 0)

            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Reports the encoding failure, then moves to Complete after 1 ms. The tick goes through
    ''' RetryProductCommand to CompleteCommsFunction.
    ''' </summary>
    Public Sub DataEncodingError()
        MessageBox.Show("Problem Encoding Product Data. Cannot send data.", "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        InitiateSendCommFunctionState(CommFunctionStates.Complete, 1)
    End Sub

    ''' <summary>
    ''' Records the new step. A positive delay means the send happens on the next timer tick,
    ''' through ProcessCurrentState and RetryProductCommand, so it counts as one attempt. For
    ''' example, VerifyClientCode with 1400 sends 1.4 s later. This only works while CommsState is
    ''' Connected. Otherwise the tick goes to the modem or to UDLEnd instead.
    ''' </summary>
    Private Sub InitiateSendCommFunctionState(ByVal NewCommFunctionState As CommFunctionStates, ByVal TransmitDelay As Integer)
        CommFunctionState = NewCommFunctionState
        If TransmitDelay > 0 Then
            setTimeOut(TransmitDelay)
        Else
            SendCommFunctionState()
        End If
    End Sub

    ''' <summary>
    ''' Builds and sends the one packet for the current step. Complete sends nothing but finishes
    ''' the function, and Idle and the send-only states without a case do nothing.
    ''' </summary>
    Private Sub SendCommFunctionState()
        Select Case CommFunctionState
            Case CommFunctionStates.RequestIdentity
                ' Auto-baud switches rate before each identity request, so a retry after silence
                ' tries the next rate.
                If blnAutoBaudRate Then
                    setAutoBaudRate()
                End If
                SendCommand(clsPacket.PacketCommands.RequestIdentity)
            Case CommFunctionStates.RequestCallback
                RequestCallBack()
            Case CommFunctionStates.VerifyClientCode
                SendVerifyClientCode()
            Case CommFunctionStates.RequestMemoryMappedData
                RequestMemoryMappedData(UDLCommsFunctionList(0).CommsCommand)
            Case CommFunctionStates.RequestSingleStructuredData
                RequestStructuredData(UDLCommsFunctionList(0))
            Case CommFunctionStates.SendSingleStructuredData
                SendSingleStructuredData(UDLCommsFunctionList(0))
            Case CommFunctionStates.RequestPolledStructuredData
                RequestStructuredData(UDLCommsFunctionList(0))
            Case CommFunctionStates.SendMemoryMappedData
                SendMemoryMappedData(UDLCommsFunctionList(0).CommsCommand)
            Case CommFunctionStates.RequestSaveDataToEeprom
                SendCommand(clsPacket.PacketCommands.SaveEeprom)
            Case CommFunctionStates.ProductHangUp
                SendCommand(clsPacket.PacketCommands.HangUp)
            Case CommFunctionStates.Complete
                CompleteCommsFunction()
        End Select
    End Sub

    ''' <summary>
    ''' A direct link ends the whole session at once through UDLEnd. A modem link raises completion
    ''' and hides the control while CommsState stays Connected, so the next StartUpDownload reuses
    ''' the open call.
    ''' </summary>
    Public Sub CompleteCommsFunction()
        If cCustomer.DirectConnect Then
            CommsState = pageUDLoad.CommsStates.Complete
            ProcessCurrentState()
        Else
            RaiseEvent UpDownLoadComplete(True)
            Me.Visible = False
        End If
    End Sub

    Private Sub RequestCallBack()
        Dim RequestCallBackPacket As New clsPacket
        ' Callback requests and client-code validation both carry the product's client account
        ' number in the packet.
        RequestCallBackPacket.setPacketCommand(intSequenceNumber, clsPacket.PacketCommands.Callback, oProduct.ClientAccountNumber)
        SendPacket(RequestCallBackPacket)
    End Sub

    Private Sub SendVerifyClientCode()
        Dim VerifyClientCodePacket As New clsPacket
        VerifyClientCodePacket.setPacketCommand(intSequenceNumber, clsPacket.PacketCommands.Validate, oProduct.ClientAccountNumber)
        SendPacket(VerifyClientCodePacket)
    End Sub

    Private Sub SendCommand(ByVal UDLCommand As clsPacket.PacketCommands)
        Dim CommandPacket As New clsPacket
        ' Plain commands carry an empty payload and only the current sequence number.
        CommandPacket.setPacketCommand(intSequenceNumber, UDLCommand, "")
        SendPacket(CommandPacket)
    End Sub

    Private Sub RequestStructuredData(ByVal CommsFunction As UDLCommsFunction)
        Dim RequestDataPacket As New clsPacket
        ' Structured requests name the data record through CommandDataType rather than by memory
        ' address.
        RequestDataPacket.setPacketData(intSequenceNumber, CommsFunction.CommsCommand, CommsFunction.CommandDataType)
        SendPacket(RequestDataPacket)
    End Sub


    Private Sub RequestMemoryMappedData(ByVal RequestDataCommand As clsPacket.PacketCommands)
        Dim RequestDataPacket As New clsPacket
        ' Asks for the block the address manager points at next. The reply handler advances the
        ' manager before the next request is built.
        RequestDataPacket.setPacketDataRequest(RequestDataCommand, cAddressManager.NextStartAddress, cAddressManager.DataLength, intSequenceNumber)
        SendPacket(RequestDataPacket)
    End Sub

    Private Sub SendSingleStructuredData(ByVal CommsFunction As UDLCommsFunction)
        Dim UploadDataPacket As New clsPacket
        ' Sends the whole encoded buffer in one packet, tagged with the step's command data type.
        UploadDataPacket.setPacketData(intSequenceNumber, CommsFunction.CommsCommand, CommsFunction.CommandDataType, bytProductData)
        SendPacket(UploadDataPacket)
    End Sub

    Private Sub SendMemoryMappedData(ByVal RequestDataCommand As clsPacket.PacketCommands)
        Dim UploadDataPacket As New clsPacket
        ' Sends only the current block, taken from bytProductData at the manager's next address
        ' and length.
        UploadDataPacket.setPacketData(RequestDataCommand, cAddressManager.NextStartAddress, cAddressManager.DataLength, bytProductData, intSequenceNumber)
        SendPacket(UploadDataPacket)
    End Sub

    Private Sub PollForData(ByVal RequestDataCommand As clsPacket.PacketCommands)
        Dim PollPacket As New clsPacket
        ' The poll payload comes from the product's PollRequest value rather than from this
        ' control.
        PollPacket.setPacketData(RequestDataCommand, CType(oProduct.getValue(ILorroTix.ValueTypes.PollRequest, Nothing), Byte()), intSequenceNumber)
        SendPacket(PollPacket)
    End Sub

    Private Sub SendPacket(ByVal PacketToSend As clsPacket)
        ' Cleared before writing, so the reply's bytes build a fresh packet instead of being
        ' appended to the remains of an earlier unfinished or invalid one.
        RxPacket = Nothing
        SerialPort1.Write(PacketToSend.Packet, 0, PacketToSend.Packet.Length)
        DebugFileTransmitPacket(PacketToSend)
        SendingPacket()
    End Sub

    ''' <summary>
    ''' Updates the status display and arms the timeout for the step just sent. Each step's timeout
    ''' is the window for its reply before the tick resends it.
    ''' </summary>
    Private Sub SendingPacket()
        Select Case CommFunctionState
            Case CommFunctionStates.RequestCallback
                DisplayProductCommsStatus(StatusTypes.RequestingPanelToCallback)
                ' A callback request always waits the full modem retry time, whatever the
                ' connection type.
                setTimeOut(ModemCommsRetryTime)

            Case CommFunctionStates.RequestIdentity
                DisplayProductCommsStatus(StatusTypes.CheckingPanelType)
                DisplayProductCommsText("Transmit to Product:  Request Product Type")
                ' A 150 ms wait with auto-baud, compared with 400 ms (direct) or 4000 ms (modem)
                ' otherwise.
                If blnAutoBaudRate Then
                    setTimeOut(AutoBaudRateRetryTime)
                Else
                    setTimeOut(intRetryTime)
                End If

            Case CommFunctionStates.VerifyClientCode
                ' The verifying text is shown only for Normal callback customers.
                If cCustomer.CallBack = clsCustomer.CallBackTypes.Normal Then
                    DisplayProductCommsStatus(StatusTypes.VerifyingClientCode)
                    DisplayProductCommsText("Transmit to Product:  Verify Client Code")
                End If
                setTimeOut(intRetryTime)

            Case CommFunctionStates.RequestMemoryMappedData
                DisplayProductCommsStatus(StatusTypes.ReceivingDataFromProduct)
                DisplayProductCommsText(getCommsDisplayTextSend(UDLCommsFunctionList(0)))
                ' Mapped transfers scale their timeout with the block length on modem links. See
                ' CalculateMappedPacketRetryTime.
                setTimeOut(CalculateMappedPacketRetryTime())

            Case CommFunctionStates.SendMemoryMappedData
                DisplayProductCommsStatus(StatusTypes.SendingDataToPanel)
                DisplayProductCommsText(getCommsDisplayTextSend(UDLCommsFunctionList(0)))
                setTimeOut(CalculateMappedPacketRetryTime())

            Case CommFunctionStates.RequestSingleStructuredData, CommFunctionStates.RequestPolledStructuredData
                DisplayProductCommsStatus(StatusTypes.ReceivingDataFromProduct)
                DisplayProductCommsText(getCommsDisplayTextSend(UDLCommsFunctionList(0)))
                setTimeOut(CalculatePacketRetryTime())

            Case CommFunctionStates.SendSingleStructuredData, CommFunctionStates.SendPolledStructuredData
                DisplayProductCommsStatus(StatusTypes.SendingDataToPanel)
                DisplayProductCommsText(getCommsDisplayTextSend(UDLCommsFunctionList(0)))
                setTimeOut(CalculatePacketRetryTime())

            Case CommFunctionStates.RequestSaveDataToEeprom
                DisplayProductCommsStatus(StatusTypes.SendingDataToPanelSave)
                setTimeOut(CalculatePacketRetryTime())

            ' Hang-up arms no timer here. The state goes back to NotConnected, so later ticks and
            ' received bytes belong to the modem while it hangs up and re-arms the timer through
            ' its setNewTimeOut event.
            Case CommFunctionStates.ProductHangUp
                DisplayProductCommsStatus(StatusTypes.HangUpPanel)
                CommsState = pageUDLoad.CommsStates.NotConnected
                oModem.StartNewFunction(ModemComms.ModemCommFunctions.ConnectedHangUp)

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Chooses the log line for an outgoing packet by direction and data type. Unlisted data types
    ''' fall back to the generic text, and any other transmission type returns Nothing.
    ''' </summary>
    Public Function getCommsDisplayTextSend(ByVal ComsFunction As UDLCommsFunction) As String
        Select Case ComsFunction.TransmissionType
            Case UDLCommsFunction.TransmissionTypes.ReceiveData
                Select Case ComsFunction.DataType
                    Case LorroTix.ProductDataTypes.ProgramOptionsData
                        Return "Transmit to Product:  Request Product Data"
                    Case LorroTix.ProductDataTypes.ProductStatus
                        Return "Transmit to Product:  Request Product Status Data"
                    Case LorroTix.ProductDataTypes.EventsHistoryData
                        Return "Transmit to Product:  Request Product Events Data"
                    Case Else
                        Return "Transmit to Product:  Request Product Data"
                End Select
            Case UDLCommsFunction.TransmissionTypes.SendData
                Select Case ComsFunction.DataType
                    Case LorroTix.ProductDataTypes.ProgramOptionsData
                        Return "Transmit to Product:  Product Data"
                    Case LorroTix.ProductDataTypes.KeypadCommand
                        Return "Transmit to Product:  Keypad Command"
                    Case LorroTix.ProductDataTypes.SmartHouseControlCommand
                        Return "Transmit to Product:  Smart House Control Command"
                    Case Else
                        Return "Transmit to Product:  Product Data"
                End Select
            Case Else
                Return Nothing
        End Select
    End Function

    Public Sub ReceivedData(ByVal ReceiveBuffer() As Byte)
        ' Bytes go to the product packet only while Connected. Otherwise they belong to the
        ' modem's own dialogue.
        If CommsState = pageUDLoad.CommsStates.Connected Then
            Try
                Dim strXML As String

                ' A packet is created on the first bytes after a send and keeps accumulating until
                ' PacketReceiving reports that a complete packet has arrived.
                If RxPacket Is Nothing Then
                    RxPacket = New clsPacket
                End If
                ' A complete packet that fails PacketValid (wrong sequence number, for example) is
                ' kept. The next retry tick logs it as a data error and discards it before
                ' resending.
                If RxPacket.PacketReceiving(ReceiveBuffer) Then
                    ' check if packet has been received
                    If RxPacket.PacketValid(intSequenceNumber) Then
                        ' A valid packet is logged, processed and cleared, so bytes that follow
                        ' begin a new packet.
                        DebugFileReceivePacket(RxPacket)
                        ProcessReceivedPacket(RxPacket)
                        RxPacket = Nothing
                    End If
                Else
                    '
                    ' hack to deal with received XML data until it is formatted
                    '
                    strXML = System.Text.Encoding.Default.GetString(RxPacket.ReceivedData)
                    ' While no complete packet has formed, the bytes so far are checked for an XML
                    ' declaration. XML replies are not framed as packets and are handled here
                    ' instead.
                    If strXML.Contains("<?xml version=" + Chr(34) + "1.0" + Chr(34) + " encoding=" + Chr(34) + "UTF-8" + Chr(34) + "?>") Then
                        Dim intRecordCount As Integer
                        ' A blank line (two CR-LF pairs) marks the end of the XML reply. The whole
                        ' text is then handed to the product as the data for the front step.
                        If strXML.Contains(vbCrLf + vbCrLf) Then
                            ' full packet received, display if for testing
                            DebugFileReceiveXML(strXML)
                            ' put completed percent display here.
                            UpdateProgressDisplay(ProgressValues.FunctionComplete)
                            DisplayProductCommsStatus(ReceiveCompleteStatusType(UDLCommsFunctionList(0).DataType))
                            oProduct.UpdateProductData(cCustomer, UDLCommsFunctionList(0).DataType, RxPacket.ReceivedData)

                            ' Ends the session directly rather than popping the queue, so any
                            ' steps after the XML reply are not run.
                            ZenritroCommsFunctionsComplete()

                            oProduct.UploadCompleted = True
                            ' mark this packet as receipt completed
                            RxPacket = Nothing
                        Else

                            ' packet still receiving, process how much is received so far, and reset the timeout
                            ' count the number of event history entries received so far
                            Dim intIndex As Integer
                            ' Each "<EventHistory>" tag found moves the search past its 14
                            ' characters. With tags at positions 10 and 50, the loop finds 10,
                            ' then 50, stops at 64, and counts 2.
                            Dim intCount As Integer
                            intIndex = 0
                            intCount = 0
                            While intIndex < strXML.LastIndexOf("<EventHistory>")
                                intIndex = strXML.IndexOf("<EventHistory>", intIndex)
                                intIndex += 14
                                intCount += 1
                            End While
                            ' calculate percent complete based on event history received            
                            If intCount > 95 Then
                                ' The count is shown directly as a percentage, clamped to 15..95.
                                ' For example, 3 entries show 15%, 40 show 40% and 120 show 95%.
                                intRecordCount = 95
                            ElseIf intCount < 15 Then
                                intRecordCount = 15
                            Else
                                intRecordCount = intCount
                            End If
                            UpdateProgressDisplay(intRecordCount)
                            ' Re-arms the timeout on every partial chunk, so a long XML transfer
                            ' is not interrupted by a retry while it is still arriving.
                            setTimeOut(CalculateMappedPacketRetryTime())
                        End If

                    End If
                End If
            Catch ex As Exception
                ' A failure while parsing or handling a reply is shown and the bytes are dropped.
                ' The pending retry timeout still applies.
                MessageBox.Show(ex.Message)
            End Try
        Else
            ' otherwise send data to modem
            oModem.ReceiveData(ReceiveBuffer)
        End If
    End Sub

    Private Sub ProcessReceivedPacket(ByVal ReceivedPacket As clsPacket)
        ' The sequence number flips before the handler runs, so whatever it sends next uses the
        ' new value.
        UpdateSequenceNumber()
        ' A zero interval only stops the timer. Each handler below then either sends immediately
        ' or arms a new delay.
        setTimeOut(0)
        Select Case CommFunctionState
            Case CommFunctionStates.RequestCallback
                ResponseToRequestCallBack(ReceivedPacket)
            Case CommFunctionStates.RequestIdentity
                CheckIdentity(ReceivedPacket)
            Case CommFunctionStates.VerifyClientCode
                ResponseToValidate(ReceivedPacket)

            Case CommFunctionStates.RequestMemoryMappedData
                ReceiveMemoryMappedData(ReceivedPacket)

            Case CommFunctionStates.SendMemoryMappedData
                ResponseToSendMemoryMappedData(ReceivedPacket)

            Case CommFunctionStates.RequestSingleStructuredData
                ReceiveSingleStructuredData(ReceivedPacket)
            Case CommFunctionStates.SendSingleStructuredData
                ResponseToSendSingleStructuredData(ReceivedPacket)

            Case CommFunctionStates.RequestPolledStructuredData
                ReceivePolledStructuredData(ReceivedPacket)
            Case CommFunctionStates.RequestSaveDataToEeprom
                ResponseToSaveDataToEeprom(ReceivedPacket)


            Case CommFunctionStates.ProductHangUp
                ' all functions hang up, so end the call.
                intRetryErrorCount = 0
                ' A reply while hanging up resends the hang-up after the gap. SendingPacket then
                ' hands control to the modem.
                InitiateSendCommFunctionState(CommFunctionStates.ProductHangUp, intReceiveTransmitGap)

            Case Else

        End Select
    End Sub


    Private Sub chkEnableManualFaxDefeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableManualDialControl.CheckedChanged
        ' Stored in the fax-defeat setting for both dial schemes, and pushed straight to the
        ' modem. Setting Checked in DisplayManualFaxDefeat also triggers this, after oModem has
        ' been created.
        My.Settings.EnableManualFaxDefeat = Me.chkEnableManualDialControl.Checked
        My.Settings.Save()

        oModem.ManualDialControl = chkEnableManualDialControl.Checked
    End Sub

    Private Sub btnRedial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRedial.Click
        ' redial or disconnect the phone
        oModem.StartNewFunction(ModemComms.ModemCommFunctions.ManualDialControl)
    End Sub

    ''' <summary>
    ''' Shared by this control and by the modem's setNewTimeOut event. Stopping first makes each
    ''' call restart the full interval, and zero or below leaves the timer off, since a Windows
    ''' Forms timer needs a positive interval.
    ''' </summary>
    Private Sub setTimeOut(ByVal TimeOutTime As Integer) Handles oModem.setNewTimeOut
        tmrRetry.Stop()
        If TimeOutTime > 0 Then
            tmrRetry.Interval = TimeOutTime
            tmrRetry.Start()
        End If
    End Sub

    Private Sub setTimeOutIfDisabled(ByVal TimeOutTime As Integer)
        ' Arms the timer only when none is pending, so a hang-up request does not push back a
        ' timeout that is already running.
        If (Not tmrRetry.Enabled) AndAlso TimeOutTime > 0 Then
            tmrRetry.Interval = TimeOutTime
            tmrRetry.Start()
        End If
    End Sub

    Private Sub ResetRetry()
        ' Clears the attempt count and cancels any pending timeout.
        intRetryErrorCount = 0
        tmrRetry.Stop()
    End Sub

    Private Sub RetryTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrRetry.Tick
        ' Stopped at once so each tick acts once. Whatever ProcessCurrentState does decides
        ' whether the timer runs again.
        tmrRetry.Stop()
        ProcessCurrentState()
    End Sub

    ''' <summary>
    ''' Called by the timer and directly by CompleteCommsFunction. Its branch depends only on
    ''' CommsState.
    ''' </summary>
    Public Sub ProcessCurrentState()
        Select Case CommsState
            Case CommsStates.NotConnected
                RetryConnectionCommand()
            Case CommsStates.Connected
                RetryProductCommand()
            Case CommsStates.Complete
                UDLEnd()
        End Select
    End Sub

    Private Function RetryProductCommand() As Boolean
        ' Resends while the count is below 10, so a step gets at most ten timer-driven sends in a
        ' row. For example, a count of 9 sends and becomes 10, and the next timeout reports that
        ' the product is not communicating. The state then becomes Idle, and the timer is not
        ' re-armed here.
        If intRetryErrorCount < 10 Then
            ' A half-built or invalid reply is logged as a data error and dropped, so the resend's
            ' reply starts clean.
            If RxPacket IsNot Nothing Then
                DebugFileReceivePacketError(RxPacket)
                RxPacket = Nothing
            End If
            SendCommFunctionState()
            intRetryErrorCount += 1

            RetryProductCommand = True
        Else
            DisplayProductCommsStatus(StatusTypes.ProductNotCommunicating)
            CommFunctionState = CommFunctionStates.Idle
            RetryProductCommand = False
        End If
    End Function

    Private Function RetryConnectionCommand() As Boolean
        ' While not connected, retries are entirely the modem's business.
        RetryConnectionCommand = oModem.RetrySendCommand()
    End Function

    Private Sub ResponseToRequestCallBack(ByVal ReceivedPacket As clsPacket)
        ' An Ack switches the step to ProductHangUp, so the next tick hangs up. The flag makes
        ' ModemNotConnected wait for the call back. Any other reply resends the callback request
        ' after the gap.
        If ReceivedPacket.PacketCommand = clsPacket.PacketCommands.Ack Then
            intRetryErrorCount = 0
            blnWaitForCallBack = True
            CommFunctionState = CommFunctionStates.ProductHangUp
        End If
        setTimeOut(intReceiveTransmitGap)
    End Sub

    Private Sub CheckIdentity(ByVal ReceivedPacket As clsPacket)
        Dim intPanelVersion As Integer
        Dim intPanelType As Integer

        ' Only a SendIdentity reply counts. Any other packet is treated as a product that is not
        ' communicating, and the function completes after 100 ms.
        If ReceivedPacket.PacketCommand = clsPacket.PacketCommands.SendIdentity Then
            intRetryErrorCount = 0
            intPanelVersion = ReceivedPacket.PanelVersion
            intPanelType = ReceivedPacket.PanelType
            ' The version byte is shown in tenths: 22 displays as "V2.2".
            DisplayProductCommsText("Receive Product Type: " & LorroTix.ProductTypeText(intPanelType) & " V" & (intPanelVersion / 10).ToString("F1"))


            ConnectDisplay1.ProductImage = LorroTix.getProductIcon50(intPanelType)
            ConnectDisplay1.ProductType = LorroTix.ProductTypeText(intPanelType)
            ConnectDisplay1.ProductVersionNumber = intPanelVersion

            DisplayCommsGraphics(ConnectDisplay.ConnectStatusTypes.ProductConnected)
            ' The product type must pass the customer check, then the database version check,
            ' before the client code is verified or the function's steps begin.
            If cCustomer.CheckPanelType(intPanelType, intPanelVersion, oProduct) Then
                UpdateProgressDisplay(ProgressValues.Validated)
                If Not CheckDatabaseVersion(ReceivedPacket) Then
                    ' version not ok, so return false and end 
                    ZenritroCommsFunctionFailComplete()
                Else
                    If oProduct.VerifyClientCode Then
                        InitiateSendCommFunctionState(CommFunctionStates.VerifyClientCode, intReceiveTransmitGap)
                    Else
                        CommenceZenritroCommsFunction(intReceiveTransmitGap)
                    End If
                End If
            Else
                ' An Unknown model means the product is not enabled for this software. Any other
                ' mismatch means the product differs from the database record.
                If cCustomer.ProductModel = LorroTix.ProductModels.Unknown Then
                    MessageBox.Show(Me, "Product has not been enabled to work with this software.", "Incompatible Product", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show(Me, "The product does not correspond with the database.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                ZenritroCommsFunctionFailComplete()
            End If
        Else
            DisplayProductCommsStatus(StatusTypes.ProductNotCommunicating)
            MessageBox.Show("Product not communicating.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            InitiateSendCommFunctionState(CommFunctionStates.Complete, DefaultDirectConnectReceiveTransmitGap)
        End If
    End Sub

    ''' <summary>
    ''' Compares the product's database version against the software's by major then minor part. A
    ''' newer major (4.0 against 3.9) is refused. The same major with a newer minor (3.2 against
    ''' 3.1) asks the user, and Yes continues. An older version (3.0 against 3.5) passes. A packet
    ''' without a version skips every check.
    ''' </summary>
    Private Function CheckDatabaseVersion(ByVal ReceivedPacket As clsPacket) As Boolean
        Dim intPanelType As Integer
        ' make sure database version is current for panel.
        If ReceivedPacket.DataBaseVersionExists Then

            ' Before each refusal, both versions are written to the log as "major.minor".
            If ReceivedPacket.DataBaseVersionMSB > oProduct.DatabaseVersionMSB Then
                CommFunctionState = CommFunctionStates.Idle
                swDebugFile.WriteLine("Product Database Version = " _
                    & ReceivedPacket.DataBaseVersionMSB.ToString + "." + CStr(ReceivedPacket.DataBaseVersionLSB))
                swDebugFile.WriteLine(My.Application.Info.ProductName + " Product Database Version = " + _
                    oProduct.DatabaseVersionMSB.ToString + "." + CStr(oProduct.DatabaseVersionLSB))
                MessageBox.Show(Application.ProductName + " software must be updated before you can up/download to this version of panel.", _
                    "Update Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            ElseIf ReceivedPacket.DataBaseVersionMSB = oProduct.DatabaseVersionMSB AndAlso _
                ReceivedPacket.DataBaseVersionLSB > oProduct.DatabaseVersionLSB Then
                CommFunctionState = CommFunctionStates.Idle
                swDebugFile.WriteLine("Product Database Version = " _
                    & ReceivedPacket.DataBaseVersionMSB.ToString + "." + CStr(ReceivedPacket.DataBaseVersionLSB))
                swDebugFile.WriteLine(My.Application.Info.ProductName + " Product Database Version = " + _
                    oProduct.DatabaseVersionMSB.ToString + "." + CStr(oProduct.DatabaseVersionLSB))

                Select Case MessageBox.Show(My.Application.Info.ProductName + " can not up/download new options on this panel. " + _
                    "Please update " + My.Application.Info.ProductName + " software to be able to up/download all programming options. Do you want to continue?", _
                    "Update Required", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
                    Case Windows.Forms.DialogResult.No
                        Return False
                    Case Else

                End Select

            End If

            ' Three models at panel version 22 additionally need a database major version of at
            ' least 3, whatever the comparison above found.
            intPanelType = ReceivedPacket.PanelType
            Select Case intPanelType
                Case LorroTix.ProductModels.ZensavioMediMinderAdemco, LorroTix.ProductModels.ZensavioMediMinderContactID, LorroTix.ProductModels.ZensavioMediMinderBritishDTMF
                    If ReceivedPacket.PanelVersion = 22 Then ' V2.2
                        If ReceivedPacket.DataBaseVersionMSB < 3 Then
                            ' ver3.0 was the first database that worked with version 3 of zensavio
                            CommFunctionState = CommFunctionStates.Idle
                            swDebugFile.WriteLine("Product Database Version = " _
                           & ReceivedPacket.DataBaseVersionMSB.ToString + "." + CStr(ReceivedPacket.DataBaseVersionLSB))
                            swDebugFile.WriteLine(My.Application.Info.ProductName + " Product Database Version = " + _
                                oProduct.DatabaseVersionMSB.ToString + "." + CStr(oProduct.DatabaseVersionLSB))
                            MessageBox.Show("The product software seems to be an old prototype version not compatable with " + My.Application.Info.ProductName + " software." + ControlChars.CrLf + _
                                "Please update the product software.", "Update Required", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Return False
                        End If
                    End If
            End Select


        End If

        Return True
    End Function


    Private Sub ResponseToValidate(ByVal ReceivedPacket As clsPacket)
        Select Case ReceivedPacket.PacketCommand
            ' An Ack with a Normal callback returns to an identity check on the call-back
            ' connection. Otherwise identity has already been checked, so the function's steps
            ' start.
            Case clsPacket.PacketCommands.Ack
                intRetryErrorCount = 0
                DisplayProductCommsText("Receive from Product: Client Code Verified")
                If cCustomer.CallBack = clsCustomer.CallBackTypes.Normal Then
                    InitiateSendCommFunctionState(CommFunctionStates.RequestIdentity, intReceiveTransmitGap)
                Else
                    CommenceZenritroCommsFunction(intReceiveTransmitGap)
                End If
            ' A Nak means the account number was rejected, and the session fails. Any other reply
            ' resends the validation after the gap.
            Case clsPacket.PacketCommands.Nak
                intRetryErrorCount = 0
                DisplayProductCommsText("Receive from Product: Client Code Invalid")
                MessageBox.Show("The Client Account Number is invalid.", "Invalid Client Account Number", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ZenritroCommsFunctionFailComplete()
            Case Else
                setTimeOut(intReceiveTransmitGap)
        End Select
    End Sub

    ''' <summary>
    ''' A direct link shows 100% and ends. A modem link shows 95% and hangs up, and the modem then
    ''' reports NotConnected, which ends the session.
    ''' </summary>
    Public Sub ZenritroCommsFunctionFailComplete()
        If cCustomer.DirectConnect Then
            UpdateProgressDisplay(DefaultDirectConnectReceiveTransmitGap)
            InitiateSendCommFunctionState(CommFunctionStates.Complete, DefaultDirectConnectReceiveTransmitGap)
        Else
            UpdateProgressDisplay(ProgressValues.FunctionComplete)
            InitiateSendCommFunctionState(CommFunctionStates.ProductHangUp, intReceiveTransmitGap)
        End If
    End Sub

    Private Sub ResponseToSendMemoryMappedData(ByVal ReceivedPacket As clsPacket)
        Dim intPercentComplete As Integer
        ' The step's ceiling percentage. Progress runs from 15% up to this value as blocks are
        ' acknowledged.
        intPercentComplete = UDLCommsFunctionList(0).MaximumPercentComplete
        If ReceivedPacket.PacketCommand = clsPacket.PacketCommands.Ack Then
            intRetryErrorCount = 0
            ' Only an Ack marks the whole current block as sent, which moves the address manager
            ' on. Anything else resends the same block after the gap.
            cAddressManager.PacketLengthSent = cAddressManager.DataLength
            UpdateProgressDisplay(cAddressManager.getPercentComplete(ProgressValues.Verified, intPercentComplete))

            DisplayProductCommsText(getCommsDisplayTextReceive(UDLCommsFunctionList(0)))
            ' After the last block the product is told that program options were uploaded, and the
            ' queue moves on. Otherwise the next tick sends the next block.
            If cAddressManager.IsComplete Then
                If UDLCommsFunctionList(0).DataType = LorroTix.ProductDataTypes.ProgramOptionsData Then
                    oProduct.UploadCompleted = True
                End If
                UpdateProgressDisplay(intPercentComplete)
                GetNextUDLCommsFunction()
            Else
                setTimeOut(intReceiveTransmitGap)
            End If
        Else
            setTimeOut(intReceiveTransmitGap)
        End If
    End Sub

    ''' <summary>
    ''' The whole structured payload went in one packet, so a single Ack finishes the step.
    ''' </summary>
    Private Sub ResponseToSendSingleStructuredData(ByVal ReceivedPacket As clsPacket)
        Dim intPercentComplete As Integer
        intPercentComplete = UDLCommsFunctionList(0).MaximumPercentComplete
        If ReceivedPacket.PacketCommand = clsPacket.PacketCommands.Ack Then
            intRetryErrorCount = 0
            UpdateProgressDisplay(intPercentComplete)

            DisplayProductCommsText(getCommsDisplayTextReceive(UDLCommsFunctionList(0)))

            GetNextUDLCommsFunction()

        Else
            setTimeOut(intReceiveTransmitGap)
        End If
    End Sub

    ''' <summary>
    ''' Removes the finished front step. The next one starts after the gap, or the function
    ''' completes when the queue is empty.
    ''' </summary>
    Public Sub GetNextUDLCommsFunction()
        UDLCommsFunctionList.RemoveAt(0)

        If UDLCommsFunctionList.Count > 0 Then
            CommenceNextZenritroCommsFunction(intReceiveTransmitGap)
        Else
            ZenritroCommsFunctionsComplete()
        End If
    End Sub

    ''' <summary>
    ''' Direct links show 100% before finishing. Both kinds move to Complete after 100 ms.
    ''' </summary>
    Public Sub ZenritroCommsFunctionsComplete()
        If cCustomer.DirectConnect Then
            UpdateProgressDisplay(DefaultDirectConnectReceiveTransmitGap)
        End If

        InitiateSendCommFunctionState(CommFunctionStates.Complete, DefaultDirectConnectReceiveTransmitGap)
    End Sub

    Private Sub ResponseToSaveDataToEeprom(ByVal ReceivedPacket As clsPacket)
        ' validate product panel Response to EprromSave command
        If ReceivedPacket.PacketCommand = clsPacket.PacketCommands.Ack Then
            intRetryErrorCount = 0
            If cCustomer.DirectConnect Then
                UpdateProgressDisplay(DefaultDirectConnectReceiveTransmitGap)
            Else
                UpdateProgressDisplay(ProgressValues.FunctionComplete)
            End If

            InitiateSendCommFunctionState(CommFunctionStates.Complete, DefaultDirectConnectReceiveTransmitGap)
        Else
            setTimeOut(intReceiveTransmitGap)
        End If
    End Sub

    Private Sub ReceiveMemoryMappedData(ByVal ReceivedPacket As clsPacket)
        ' A block is accepted only if the reply carries the response command matching the request
        ' and its address range fits the buffer. Otherwise nothing is stored and the same block is
        ' requested again.
        If ReceivedPacket.PacketCommand = clsPacket.PacketCommandsResponse(UDLCommsFunctionList(0).CommsCommand) _
            AndAlso EepromDataFits(ReceivedPacket) Then
            DisplayProductCommsText(getCommsDisplayTextReceive(UDLCommsFunctionList(0)))
            intRetryErrorCount = 0
            StoreData(ReceivedPacket)
            ' The address manager advances by the length the product actually returned, not by the
            ' length requested.
            cAddressManager.PacketLengthSent = ReceivedPacket.EepromDataLength

            UpdateProgressDisplay(cAddressManager.getPercentComplete(ProgressValues.Verified, UDLCommsFunctionList(0).MaximumPercentComplete))
            CommFunctionState = CommFunctionStates.RequestMemoryMappedData
        End If

        ' Checked even after a rejected reply. Once the whole range is in, the buffer goes to the
        ' product and the queue moves on, and until then the next tick requests the next block.
        If cAddressManager.IsComplete Then
            intRetryErrorCount = 0

            UpdateProgressDisplay(UDLCommsFunctionList(0).MaximumPercentComplete)
            DisplayProductCommsStatus(ReceiveCompleteStatusType(UDLCommsFunctionList(0).DataType))
            oProduct.UpdateProductData(cCustomer, UDLCommsFunctionList(0).DataType, bytProductData)
            If UDLCommsFunctionList(0).DataType = LorroTix.ProductDataTypes.ProgramOptionsData Then
                oProduct.UploadCompleted = True
            End If

            GetNextUDLCommsFunction()


        Else
            setTimeOut(intReceiveTransmitGap)
        End If
    End Sub

    ''' <summary>
    ''' The receive-side counterpart of getCommsDisplayTextSend, using the same direction and data
    ''' type selection.
    ''' </summary>
    Public Function getCommsDisplayTextReceive(ByVal ComsFunction As UDLCommsFunction) As String
        Select Case ComsFunction.TransmissionType
            Case UDLCommsFunction.TransmissionTypes.ReceiveData
                Select Case ComsFunction.DataType
                    Case LorroTix.ProductDataTypes.ProgramOptionsData
                        Return "Receive from Product: Product Data"
                    Case LorroTix.ProductDataTypes.ProductStatus
                        Return "Receive from Product: Product Status Data"
                    Case LorroTix.ProductDataTypes.EventsHistoryData
                        Return "Receive from Product: Product Events Data"
                    Case Else
                        Return "Receive from Product: Product Data"
                End Select
            Case UDLCommsFunction.TransmissionTypes.SendData
                Select Case ComsFunction.DataType
                    Case LorroTix.ProductDataTypes.ProgramOptionsData
                        Return "Receive from Product: Product Data Received OK"
                    Case LorroTix.ProductDataTypes.KeypadCommand
                        Return "Receive from Product: Keypad Command Received OK"
                    Case LorroTix.ProductDataTypes.SmartHouseControlCommand
                        Return "Receive from Product: Smart House Control Command Received OK"
                    Case Else
                        Return "Receive from Product: Product Data Received OK"
                End Select
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Expects a SendSingleStructuredData reply. It stores the records, hands the list to the
    ''' product and completes the whole function, and any other reply resends the request.
    ''' </summary>
    Private Function ReceiveSingleStructuredData(ByVal ReceivedPacket As clsPacket) As Integer
        Select Case ReceivedPacket.PacketCommand
            Case clsPacket.PacketCommands.SendSingleStructuredData
                intRetryErrorCount = 0

                ' store data and determine if complete

                StoreStructuredData(ReceivedPacket)

                UpdateProgressDisplay(UDLCommsFunctionList(0).MaximumPercentComplete)
                oProduct.UpdateProductData(cCustomer, UDLCommsFunctionList(0).DataType, lstProductData)
                InitiateSendCommFunctionState(CommFunctionStates.Complete, intReceiveTransmitGap)
            Case Else
                setTimeOut(intReceiveTransmitGap)
        End Select
    End Function

    ''' <summary>
    ''' Every branch completes the function. An Ack hands over the records collected so far, a data
    ''' reply is stored first, and any other packet completes without handing anything over.
    ''' </summary>
    Private Function ReceivePolledStructuredData(ByVal ReceivedPacket As clsPacket) As Integer
        Select Case ReceivedPacket.PacketCommand
            Case clsPacket.PacketCommands.Ack
                oProduct.UpdateProductData(cCustomer, UDLCommsFunctionList(0).DataType, lstProductData)
                InitiateSendCommFunctionState(CommFunctionStates.Complete, DefaultDirectConnectReceiveTransmitGap)
            Case clsPacket.PacketCommands.SendPolledStructuredData
                ' store data and determine if complete
                intRetryErrorCount = 0
                StoreStructuredData(ReceivedPacket)
                InitiateSendCommFunctionState(CommFunctionStates.Complete, intReceiveTransmitGap)
            Case Else
                InitiateSendCommFunctionState(CommFunctionStates.Complete, intReceiveTransmitGap)
        End Select
    End Function

    ''' <summary>
    ''' Completes a memory-mapped read in one go: it hands the buffer to the product, marks the
    ''' upload, and moves to Complete. An unfinished range instead waits for the next block.
    ''' </summary>
    Private Sub IsReceiveFunctionComplete(ByVal DataType As LorroTix.ProductDataTypes)
        If cAddressManager.IsComplete Then
            intRetryErrorCount = 0

            UpdateProgressDisplay(ProgressValues.FunctionComplete)
            DisplayProductCommsStatus(ReceiveCompleteStatusType(DataType))
            oProduct.UpdateProductData(cCustomer, DataType, bytProductData)
            If cCustomer.DirectConnect Then
                UpdateProgressDisplay(DefaultDirectConnectReceiveTransmitGap)
            End If

            oProduct.UploadCompleted = True
            InitiateSendCommFunctionState(CommFunctionStates.Complete, DefaultDirectConnectReceiveTransmitGap)
        Else
            setTimeOut(intReceiveTransmitGap)
        End If
    End Sub

    ''' <summary>
    ''' Every data type currently maps to the same completion status.
    ''' </summary>
    Private Function ReceiveCompleteStatusType(ByVal DataType As LorroTix.ProductDataTypes) As StatusTypes
        Select Case DataType
            Case LorroTix.ProductDataTypes.ProgramOptionsData
                Return StatusTypes.ReceivingDataFromPanelComplete
            Case LorroTix.ProductDataTypes.ProductStatus
                Return StatusTypes.ReceivingDataFromPanelComplete
            Case Else
                Return StatusTypes.ReceivingDataFromPanelComplete
        End Select
    End Function


    ''' <summary>
    ''' Prepares a memory-mapped read. The block size is capped at the product's maximum packet data
    ''' length, and the address ranges come from the product for the front step. ReDim sets the
    ''' upper bound, so an EndAddress of 511 gives a 512-byte buffer. This always reports success.
    ''' </summary>
    Private Function ResetReceiveData(ByVal DataType As LorroTix.ProductDataTypes) As Boolean
        ResetReceiveData = True
        cAddressManager = New clsAddressManager(oProduct.MaximumPacketDataLength)

        cAddressManager.UDLAddressRanges = oProduct.getAddressBlocks(cCustomer, UDLCommsFunctionList(0))

        ReDim bytProductData(cAddressManager.EndAddress)
        intRetryErrorCount = 0
    End Function

    ''' <summary>
    ''' Prepares a memory-mapped send using the same address set-up as a read. It fails only when
    ''' the product has no encoded data for this type.
    ''' </summary>
    Private Function ResetSendData(ByVal DataType As LorroTix.ProductDataTypes) As Boolean
        ResetSendData = True
        cAddressManager = New clsAddressManager(oProduct.MaximumPacketDataLength)
        cAddressManager.UDLAddressRanges = oProduct.getAddressBlocks(cCustomer, UDLCommsFunctionList(0))
        bytProductData = CType(oProduct.getProductData(cCustomer, DataType), Byte())
        If bytProductData Is Nothing Then
            ResetSendData = False
        End If
    End Function

    ''' <summary>
    ''' A receive step starts an empty record list. A send step loads the encoded bytes and fails
    ''' only if they are missing. Both reset the attempt count.
    ''' </summary>
    Private Function ResetStructuredData(ByVal CommsFunction As UDLCommsFunction) As Boolean
        ResetStructuredData = True
        If CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.ReceiveData Then
            intRetryErrorCount = 0
            lstProductData = New List(Of Byte())
        ElseIf CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.SendData Then
            bytProductData = CType(oProduct.getProductData(cCustomer, CommsFunction.DataType), Byte())
            If bytProductData Is Nothing Then
                ResetStructuredData = False
            End If
            intRetryErrorCount = 0
        End If
    End Function

    Friend Sub StoreData(ByVal ReceivedPacket As clsPacket)
        ' Copies each block to its own address in the buffer, so blocks are placed correctly
        ' whatever order they arrive in. EepromDataFits is checked first.
        Array.Copy(ReceivedPacket.EepromData, 0, bytProductData, ReceivedPacket.EepromDataStartAddress, ReceivedPacket.EepromDataLength)
    End Sub

    Private Function EepromDataFits(ByVal ReceivedPacket As clsPacket) As Boolean
        If ReceivedPacket.EepromData Is Nothing OrElse bytProductData Is Nothing Then
            Return False
        End If
        ' The last test compares the start address against the buffer length minus the data
        ' length, which avoids overflowing start plus length. For a 512-byte buffer and a 32-byte
        ' block, starts up to 480 pass and 481 fails.
        Return ReceivedPacket.EepromDataStartAddress >= 0 _
            AndAlso ReceivedPacket.EepromDataLength >= 0 _
            AndAlso ReceivedPacket.EepromDataLength <= ReceivedPacket.EepromData.Length _
            AndAlso ReceivedPacket.EepromDataStartAddress <= bytProductData.Length - ReceivedPacket.EepromDataLength
    End Function

    Friend Sub StoreStructuredData(ByVal ReceivedPacket As clsPacket)
        ReceivedPacket.AddStructuredDataToList(lstProductData)
    End Sub

    Private Function CalculateMappedPacketRetryTime() As Integer
        If cCustomer.DirectConnect Then
            Return DIRECT_CONNECT_RETRY_TIME
        Else
            ' Modem timeouts grow with block length in units of 100 ms: a 64-byte block gives
            ' ((64+13)\3 + 30) × 100 = (25 + 30) × 100 = 5500 ms.
            Return ((cAddressManager.DataLength + 13) \ 3 + 30) * DefaultDirectConnectReceiveTransmitGap
        End If
    End Function

    Private Function CalculatePacketRetryTime() As Integer
        If cCustomer.DirectConnect Then
            CalculatePacketRetryTime = DIRECT_CONNECT_RETRY_TIME
        Else
            ' Structured and save replies on a modem link get a fixed 7400 ms.
            CalculatePacketRetryTime = 7400
        End If
    End Function

    Private Sub btnHangUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnHangUp.Click
        intRetryErrorCount = 0
        If oModem IsNot Nothing Then
            ' During a call, the next tick sends a hang-up packet to the product. The gap is armed
            ' only if no timeout is already pending.
            If oModem.IsConnected Then

                ' hang up phone.
                btnHangUp.Cursor = System.Windows.Forms.Cursors.WaitCursor
                CommFunctionState = CommFunctionStates.ProductHangUp
                setTimeOutIfDisabled(intReceiveTransmitGap)
            Else
                ' While dialling, the modem is told the user hung up, if the port is still open.
                ' The session then ends on the next tick.
                If SerialPort1.IsOpen Then
                    oModem.StartNewFunction(ModemComms.ModemCommFunctions.UserHangup)
                End If
                CommsState = pageUDLoad.CommsStates.Complete
                setTimeOut(1)
            End If
        Else
            ' A direct link has no modem to release, so the session just ends after 1 ms.
            CommsState = pageUDLoad.CommsStates.Complete
            setTimeOut(1)
        End If
    End Sub

    ''' <summary>
    ''' FailedToConnect takes no action here.
    ''' </summary>
    Private Sub ProcessNewModemState(ByVal NewModemState As ModemComms.ModemStates) Handles oModem.NewModemState
        Select Case NewModemState
            Case ModemComms.ModemStates.Connected
                NewModemConnection()
            Case ModemComms.ModemStates.NotConnected
                ModemNotConnected()
            Case ModemComms.ModemStates.ManualDialControlDial
                DisplayManualDialControlDial()
            Case ModemComms.ModemStates.ManualDialControlHangup
                DisplayManualDialControlHangUp()
            Case ModemComms.ModemStates.ManualDialControlDisabled
                DisplayManualDialControlDisabled()
            Case ModemComms.ModemStates.FailedToConnect
        End Select
    End Sub

    Public Sub ModemNotConnected()
        ' The button becomes Close, since there is no call left to hang up.
        btnHangUp.Text = "Close"
        btnHangUp.Image = Nothing
        DisplayCommsGraphics(ConnectDisplay.ConnectStatusTypes.PhoneOnHook)

        ' After an acknowledged callback request the modem waits for the product to call back.
        ' Otherwise the session is complete and ends on the next tick.
        If blnWaitForCallBack Then
            oModem.StartNewFunction(ModemComms.ModemCommFunctions.WaitForCallBack)
        Else
            DisplayProductCommsStatus(StatusTypes.Complete)
            CommsState = pageUDLoad.CommsStates.Complete
            setTimeOut(1)
        End If
    End Sub

    Public Sub NewModemConnection()
        ' Each new call starts with sequence number 0 and resets the button and dial-control
        ' display for a live call.
        intSequenceNumber = 0
        CommsState = pageUDLoad.CommsStates.Connected

        btnHangUp.Text = "Hang Up"
        btnHangUp.Image = My.Resources.PhoneHangUp

        btnRedial.Visible = False
        picDialControlType.Visible = True

        DisplayCommsGraphics(ConnectDisplay.ConnectStatusTypes.ModemConnected)
        ' Normal callback customers first ask for a call back. On the call back, they verify the
        ' client code, and the identity check follows its Ack. Other customers go straight to the
        ' identity check.
        If cCustomer.CallBack = clsCustomer.CallBackTypes.Normal Then
            If Not blnWaitForCallBack Then
                InitiateSendCommFunctionState(CommFunctionStates.RequestCallback, 0)
            Else
                ' this mean preparing cellular callback product at their naked panel site.
                blnWaitForCallBack = False
                InitiateSendCommFunctionState(CommFunctionStates.VerifyClientCode, 0)
            End If

        Else
            InitiateSendCommFunctionState(CommFunctionStates.RequestIdentity, 0)
        End If
    End Sub

    Public Sub DisplayManualDialControlDial()
        ' The modem is dialling, so the manual control offers to hang up.
        btnRedial.Text = "Hang Up"
        btnRedial.Image = My.Resources.PhoneHangUp
        picDialControlType.Visible = False
        btnRedial.Enabled = True
        btnRedial.Visible = True
    End Sub

    Public Sub DisplayManualDialControlHangUp()
        ' The modem is on hook, so the manual control offers to redial.
        btnRedial.Text = "Redial"
        btnRedial.Image = My.Resources.PhoneRedial
        picDialControlType.Visible = False
        btnRedial.Enabled = True
        btnRedial.Visible = True
    End Sub

    Public Sub DisplayManualDialControlDisabled()
        ' Hides the manual button and shows the dial scheme's picture in its place.
        btnRedial.Visible = False
        btnRedial.Enabled = False
        btnRedial.Text = ""
        setDialControlTypePicture()
        picDialControlType.Visible = True

    End Sub

    Public Sub setDialControlTypePicture()
        Select Case cCustomer.DialScheme
            Case clsCustomer.DialSchemes.FaxDefeat
                picDialControlType.Image = My.Resources.Fax
            Case clsCustomer.DialSchemes.CellularCallback
                picDialControlType.Image = My.Resources.MobilePhone50
        End Select
        ' Centres the picture in the group: a 200-wide group and a 50-wide picture give a Left of
        ' 75.
        picDialControlType.Left = CInt((grpDialingControl.Width / 2) - (picDialControlType.Width / 2))
    End Sub

    Private Sub DisplayManualFaxDefeat()
        ' Both dial schemes share the fax-defeat setting for the manual-control checkbox.
        chkEnableManualDialControl.Checked = My.Settings.EnableManualFaxDefeat
        grpDialingControl.Text = "Manual Fax Defeat"
        chkEnableManualDialControl.Text = "Enable Manual Fax Defeat"
        grpDialingControl.Visible = True
    End Sub

    Private Sub DisplayManualCelularCallback()
        chkEnableManualDialControl.Checked = My.Settings.EnableManualFaxDefeat
        chkEnableManualDialControl.Text = "Enable Manual Dial Control"
        grpDialingControl.Text = "Manual Dial Control for Cellular Callback"
        grpDialingControl.Visible = True
    End Sub

    ''' <summary>
    ''' The product-not-communicating status is the only one that also changes the connection
    ''' graphic.
    ''' </summary>
    Private Sub DisplayProductCommsStatus(ByVal StatusType As StatusTypes)
        Dim strStatusText As String
        Select Case StatusType
            Case StatusTypes.ProductNotCommunicating
                strStatusText = "ERROR: Product not communicating."
                DisplayCommsGraphics(ConnectDisplay.ConnectStatusTypes.DeviceNotCommunicating)
            Case StatusTypes.InitialisingCommPort
                strStatusText = "Status: Initialising Comm Port"
            Case StatusTypes.ConnectingToPanel
                strStatusText = "Status: Connecting to Product."
            Case StatusTypes.CheckingPanelType
                strStatusText = "Status: Connected. Checking panel type."
            Case StatusTypes.RequestingPanelToCallback
                strStatusText = "Status: Connected. Requesting panel to call back."
            Case StatusTypes.WaitingForCallback
                strStatusText = "Status: Waiting for product to call back."
            Case StatusTypes.ConnectedVerifyingClientCode
                strStatusText = "Status: Connected. Verifying Client Code."
            Case StatusTypes.VerifyingClientCode
                strStatusText = "Status: Verifying Client Code."
            Case StatusTypes.ReceivingDataFromProduct
                strStatusText = "Status: Receiving Data from Panel."
            Case StatusTypes.ReceivingDataFromPanelComplete
                strStatusText = "Status: Receiving Data from Panel Complete - Saving Data."
            Case StatusTypes.ReceivingStatusDataFromProduct
                strStatusText = "Status: Receiving Status Data from Product."
            Case StatusTypes.ReceivingEventsFromPanel
                strStatusText = "Status: Receiving Events From Panel."
            Case StatusTypes.SendingDataToPanel
                strStatusText = "Status: Sending Data To Panel."
            Case StatusTypes.SendingDataToPanelSave
                strStatusText = "Status: Sending Data To Panel. Saving Data to Non-Volatile Memory."
            Case StatusTypes.SendingSmartHouseControlCommand
                strStatusText = "Status: Sending SmartHouse Control Command."
            Case StatusTypes.HangUpPanel
                strStatusText = "Status: Hang up Panel."
            Case StatusTypes.Complete
                strStatusText = "Status: COMPLETE."
            Case Else
                strStatusText = ""
        End Select
        lblStatusBar.Text = strStatusText
    End Sub

    ''' <summary>
    ''' Routes modem text by kind: connection text goes to the parent through UpDownLoadStatus,
    ''' status text replaces the status bar, and raw modem output is filtered into the comms log
    ''' box.
    ''' </summary>
    Private Sub DisplayModemText(ByVal DisplayType As ModemComms.DisplayTypes, ByVal DisplayText As String) Handles oModem.DisplayNewText
        Select Case DisplayType
            Case ModemComms.DisplayTypes.ConnectStatus
                UpdateConnectDisplay(DisplayText)
            Case ModemComms.DisplayTypes.CommsStatus
                lblStatusBar.Text = DisplayText
            Case ModemComms.DisplayTypes.CommsText
                DisplayCommsText(DisplayText)
        End Select
    End Sub

    Private Sub DisplayCommsGraphics(ByVal ConnectStatusType As ConnectDisplay.ConnectStatusTypes) Handles oModem.DisplayNewGraphics
        ' Shared by this control and by the modem's DisplayNewGraphics event.
        ConnectDisplay1.setStatus(ConnectStatusType)
    End Sub

    Private Sub UpdateConnectDisplay(ByVal ConnectionText As String)
        RaiseEvent UpDownLoadStatus(StatusMessageTypes.Connection, ConnectionText)
    End Sub

    Private Sub DebugFileCommenceFunction(ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions)
        swDebugFile.WriteLine()
        swDebugFile.WriteLine("----------------------------------------")
        swDebugFile.WriteLine(DebugTime())
        ' Writes the function's enum name, so the log shows which function started.
        swDebugFile.WriteLine("COMMENCE NEW " & System.Enum.GetName(GetType(clsCustomer.ZenritroCommsFunctions), UDLFunction))
        swDebugFile.Flush()
    End Sub

    Private Sub DebugFileReceiveXML(ByVal XMLData As String)
        swDebugFile.WriteLine()
        swDebugFile.WriteLine(DebugTime())
        ' The logged size is the character count of the XML text.
        swDebugFile.WriteLine("Receive from panel       Packet Size = " & XMLData.Length)
        swDebugFile.WriteLine(XMLData)
        swDebugFile.Flush()
    End Sub

    Private Sub DebugFileReceivePacket(ByVal PacketTransmitted As clsPacket)
        swDebugFile.WriteLine()
        swDebugFile.WriteLine(DebugTime())
        swDebugFile.WriteLine("Receive from panel       " & DebugPacketText(PacketTransmitted))
        swDebugFile.WriteLine(DebugPacketHexText(PacketTransmitted.Packet))
        swDebugFile.Flush()
    End Sub

    Private Sub DebugFileReceivePacketError(ByVal PacketTransmitted As clsPacket)
        swDebugFile.WriteLine()
        swDebugFile.WriteLine(DebugTime())
        swDebugFile.WriteLine("Receive from panel       DATA ERROR")
        ' Error dumps show the raw bytes received, since an invalid packet may have no usable
        ' fields.
        swDebugFile.WriteLine(DebugPacketHexText(PacketTransmitted.ReceivedData))
        swDebugFile.Flush()
    End Sub

    Private Sub DebugFileTransmitPacket(ByVal PacketTransmitted As clsPacket)
        swDebugFile.WriteLine()
        swDebugFile.WriteLine(DebugTime())
        swDebugFile.WriteLine("Transmit to panel        " & DebugPacketText(PacketTransmitted))
        ' convert bytes into string 
        If PacketTransmitted.Packet(0) <> 2 Then
            Dim strPacket As String
            strPacket = System.Text.Encoding.Default.GetString(PacketTransmitted.Packet)
            swDebugFile.WriteLine(strPacket)
        Else
            swDebugFile.WriteLine(DebugPacketHexText(PacketTransmitted.Packet))
        End If

        swDebugFile.Flush()
    End Sub

    ''' <summary>
    ''' Two hex digits per byte, each followed by a space: bytes 0x02 and 0x1F give "02 1F ".
    ''' </summary>
    Private Function DebugPacketHexText(ByVal DebugData() As Byte) As String
        Dim intIndex As Integer
        Dim intMax As Integer
        Dim strText As String
        intMax = DebugData.Length - 1
        strText = ""
        For intIndex = 0 To intMax
            strText = strText + DebugData(intIndex).ToString("X2") + " "
        Next
        DebugPacketHexText = strText
    End Function

    Private Function DebugPacketText(ByVal DebugPacket As clsPacket) As String
        Dim intLen As Integer
        Dim strDebugText As String
        intLen = DebugPacket.Packet.Length

        ' convert packet length into a 3 character string, padded on the right with spaces
        strDebugText = "   Packet Size = " + intLen.ToString.PadRight(3)
        ' The size is padded to three characters and the command name to eighteen, so logged
        ' fields line up: a size of 7 appears as "7  ".
        strDebugText = strDebugText & "  - " & DebugPacket.CommandText.PadRight(18)

        ' if send identify output panel type and version
        Select Case DebugPacket.PacketCommand
            Case clsPacket.PacketCommands.SendIdentity
                strDebugText = strDebugText & "   Panel = " + LorroTix.ProductTypeText(DebugPacket.PanelType)
                strDebugText = strDebugText & "   Version = " + (DebugPacket.PanelVersion / 10).ToString("f1")
            Case clsPacket.PacketCommands.RequestEepromData, clsPacket.PacketCommands.EepromData
                ' only display the first address for structured addresses
                strDebugText = strDebugText & "   Eeprom Address = " + DebugPacket.EepromDataStartAddress.ToString.PadRight(3)
                strDebugText = strDebugText & "   Data Length = " & DebugPacket.EepromDataLength.ToString
            Case clsPacket.PacketCommands.Validate
                ' add Client Code
                strDebugText = strDebugText & "   Client Code = "
                ' The client code is shown as the two bytes at packet offsets 3 and 4, in hex.
                strDebugText = strDebugText & DebugPacket.Packet(3).ToString("X2")
                strDebugText = strDebugText & DebugPacket.Packet(4).ToString("X2")
            Case clsPacket.PacketCommands.RequestSingleStructuredData
                strDebugText += "   Request Single Structured Data"
            Case clsPacket.PacketCommands.RequestPolledStructuredData
                strDebugText += "   Request Polled Structured Data"
            Case Else
        End Select

        Return strDebugText

    End Function

    Private Function DebugTime() As String
        ' Full day name, day/month/year, and a 12-hour clock with four fractional-second digits
        ' and AM/PM.
        Return Date.Now.ToString("dddd, d/MM/yyyy hh:mm:ss.ffff tt")
    End Function

    Private Sub UpdateSequenceNumber()
        ' Toggles between 0 and 1. ProcessReceivedPacket calls this once per valid reply.
        If intSequenceNumber = 0 Then
            intSequenceNumber = 1
        Else
            intSequenceNumber = 0
        End If
    End Sub

    Private Sub UpdateProgressDisplay(ByVal intPercentComplete As Integer)
        ' ProgressBar rejects values outside its Minimum to Maximum range. Callers pass values
        ' from 0 to 100.
        ProgressBar1.Value = intPercentComplete
        lblPercentComplete.Text = intPercentComplete.ToString & "%"
    End Sub

    Private Sub DisplayCommsText(ByVal strCommsText As String)
        Dim intIndex, intAsc As Integer
        Dim strValidChars As String = ""
        For intIndex = 0 To strCommsText.Length - 1
            intAsc = Asc(strCommsText(intIndex))
            ' keep printable characters, line feed and carriage return
            If (intAsc >= 32 AndAlso intAsc <= 126) OrElse (intAsc = 10 OrElse intAsc = 13) Then
                strValidChars += Chr(intAsc)
            End If
        Next

        txtModemComms.AppendText(strValidChars)
    End Sub

    Private Sub DisplayProductCommsText(ByVal strCommsText As String)
        ' Product-side messages are this program's own text, so they are appended without
        ' filtering and each ends a line.
        txtModemComms.AppendText(strCommsText + vbCrLf)
    End Sub

    Friend Sub ModemCarrierLost()
        If oModem IsNot Nothing Then
            ' A lost carrier ends the session only for products that keep a constant carrier and
            ' only while a call is up. The tick then runs UDLEnd.
            If CBool(oProduct.getValue(ILorroTix.ValueTypes.ConstantCarrier, False)) Then
                If oModem.IsConnected Then

                    ' end current command
                    MessageBox.Show("Product has been disconnected", "Product Disconnected", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    CommsState = pageUDLoad.CommsStates.Complete
                    setTimeOut(1)
                End If
            End If
        End If
    End Sub

    Friend Sub ModemSwitchedOff()
        ' Ignored on direct links and after the session has already finished, so the message
        ' appears at most once per session.
        If Not cCustomer.DirectConnect AndAlso CommsState <> pageUDLoad.CommsStates.Complete Then
            MessageBox.Show("Modem has been switched off.", "Modem Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            CommsState = pageUDLoad.CommsStates.Complete
            setTimeOut(1)
        End If
    End Sub

    Private Sub UDLEnd()
        Try
            ' Marked Complete first, so any tick that fires during teardown also goes to UDLEnd.
            CommsState = pageUDLoad.CommsStates.Complete

            If Me.SerialPort1.IsOpen Then
                Me.SerialPort1.Close()
            End If

            StopTimersCloseDebugFile()

            ' Clears the parent's baud-rate display before reporting completion with False.
            RaiseEvent UpDownLoadStatus(StatusMessageTypes.BaudRate, "")
            RaiseEvent UpDownLoadComplete(False)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub StopTimersCloseDebugFile()
        ' Disabling the timer cancels any pending retry before the log writer is closed.
        tmrRetry.Enabled = False
        swDebugFile.Close()
    End Sub

    Private Sub pageUDLoad_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Also runs when the control is disposed.
        StopTimersCloseDebugFile()
    End Sub
End Class
