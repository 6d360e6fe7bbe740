' Describes one family of medical alarm panels to the communications layer through ILorroTix:
' which address ranges to read or write for each kind of data, packet and baud-rate settings, and
' version limits, chosen from the product model and firmware version. Most model- and
' version-dependent answers read the global customer record Globals.cCustomer rather than a value
' passed in, so that record must describe the connected product before these members are called.
' The class also holds the configuration pages it has opened. UpdateDatabaseFromPages pushes their
' edits to storage and RefreshFormData reloads them, each skipping pages not yet created. Shared
' Is... functions classify a model against fixed lists of enum values, and IsCellular drives the
' branching inside this class.
Option Strict Off
Option Explicit On
Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix

    ''' <summary>
    ''' Declared WithEvents so SetCurrentPage can handle its SelectedPageChanged event.
    ''' </summary>
    Private WithEvents MedicalAlarmPages As pageProductDetails3

    ''' <summary>
    ''' Each page field stays Nothing until its page is created; the save and refresh routines test
    ''' each one before calling it, so an unopened page is simply skipped.
    ''' </summary>
    Private MedicalAlarmPhone As pageMedicalAlarmV4Phone
    Private MedicalAlarmClientPhoneServer As pageMedicalAlarmV4ClientPhoneServer
    Private MedicalAlarmReport As pageMedicalAlarmV4Report
    Private MedicalAlarmPreferences As pageMedicalAlarmV4Preferences
    Private MedicalAlarmRadioDevices As pageMedicalAlarmV4RadioDevices
    Private MedicalAlarmEvents As pageMedicalAlarmV4Events
    Private MedicalAlarmIO As pageMedicalAlarmV4IO
    Private MedicalAlarmSystem As pageMedicalAlarmV4System
    Private MedicalAlarmCellular As pageMedicalAlarmV4Cellular
    Private MedicalAlarmTimers As pageMedicalAlarmV4Timers
    Private MedicalAlarmTimersV2_1 As pageMedicalAlarmV4TimersV2_1
    Private MedicalAlarmDoorbellTunes As pageMedicalAlarmV4Melody
    Private MedicalAlarmDaylightSaving As pageMedicalAlarmV4DaylightSaving

    ''' <summary>
    ''' These three pages are declared WithEvents so their events can be handled.
    ''' UpdateDatabaseFromPages saves none of them, and RefreshFormData reloads only the event
    ''' history page.
    ''' </summary>
    Private WithEvents MedicalAlarmEventsHistory As pageMedicalAlarmV4EventHistory
    Private WithEvents MedicalAlarmStatus As pageMedicalAlarmV4Status
    Private WithEvents MedicalAlarmRemoteControl As pageMedicalAlarmV4RemoteControl

    Private SelectedUDLFunction As clsCustomer.ZenritroCommsFunctions

    Private WithEvents CommunicationLinkMenu As System.Windows.Forms.ContextMenuStrip
    Private WithEvents MedicalAlarmTime As pageMedicalAlarmV4Time

    Private UDLCommsFunctionList As List(Of UDLCommsFunction)

    ''' <summary>
    ''' Name of the page last selected in the product pages, kept up to date by SetCurrentPage.
    ''' </summary>
    Private strCurrentPage As String
    Private bytCommandData As Byte()

    ''' <summary>
    ''' Backing field for UploadCompleted; the class only stores and returns it.
    ''' </summary>
    Private blnUploadCompleted As Boolean

    ''' <summary>
    ''' Backing field for ProductTime, also returned by getValue for ValueTypes.ProductTime.
    ''' </summary>
    Private CurrentProductTime As Date

    ''' <summary>
    ''' Largest data payload per packet, reported to callers through MaximumPacketDataLength.
    ''' </summary>
    Const MAX_PACKET_DATA_LENGTH As Integer = 124
    Const DATABASE_VERSION_MSB As Integer = 6
    Const DATABASE_VERSION_LSB As Integer = 0
    Const DATABASE_VERSION_MSB_CELLULAR As Integer = 6
    Const DATABASE_VERSION_LSB_CELLULAR As Integer = 0
    ''' <summary>
    ''' Size of the event history area; getAddressBlocks requests addresses 0 through 4095 for it,
    ''' the end being this length minus one.
    ''' </summary>
    Const EVENT_HISTORY_LENGTH_V21 As Integer = 4096

    ''' <summary>
    ''' Fixed values handed out by getValue for the matching value types, the same for every model.
    ''' </summary>
    Const DirectConnectBaudRate As Integer = 0
    Const DirectConnectReceiveTransmitGap As Integer = 1
    Const ModemCommsReceiveTransmitGap As Integer = 1

    Public Event RequestCloseProductPages As ILorroTix.RequestCloseProductPagesEventHandler Implements ILorroTix.RequestCloseProductPages
    Private Event RequestHangUp As ILorroTix.RequestHangupEventHandler Implements ILorroTix.RequestHangup
    Public Event RequestUpDownload As ILorroTix.RequestUpDownloadEventHandler Implements ILorroTix.RequestUpDownload

    Public Property ProductTime() As Date
        Get
            ProductTime = CurrentProductTime
        End Get
        Set(ByVal Value As Date)
            CurrentProductTime = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns True for every model and version.
    ''' </summary>
    Friend ReadOnly Property VerifyClientCode() As Boolean Implements ILorroTix.VerifyClientCode
        Get
            VerifyClientCode = True
        End Get
    End Property

    Friend ReadOnly Property ClientAccountNumber() As String Implements ILorroTix.ClientAccountNumber
        Get
            ' Reads the ClientAccountNumber column of tblMedicalAlarmV4Phone for the global
            ' customer's ID, not for a customer passed in.
            ClientAccountNumber = LorroTix.getClientAccountNumber(Globals.cCustomer.CustomerID, "tblMedicalAlarmV4Phone", "ClientAccountNumber")
        End Get
    End Property

    Friend ReadOnly Property MaximumPacketDataLength() As Integer Implements ILorroTix.MaximumPacketDataLength
        Get
            MaximumPacketDataLength = MAX_PACKET_DATA_LENGTH
        End Get
    End Property

    ''' <summary>
    ''' As the class's default property, indexing an instance with a model returns this value. The
    ''' model decides only cellular or not; the version comes from Globals.cCustomer. For example, a
    ''' cellular model at version 15 fails the 19 and 16 tests and gets 810, while a non-cellular
    ''' model at version 20 gets 731.
    ''' </summary>
    Friend Default ReadOnly Property PanelDataEndAddress(ByVal ProductModel As LorroTix.ProductModels) As Integer
        Get
            If IsCellular(ProductModel) Then
                If Globals.cCustomer.Version >= 19 Then
                    PanelDataEndAddress = 966
                ElseIf Globals.cCustomer.Version >= 16 Then
                    PanelDataEndAddress = 934
                ElseIf Globals.cCustomer.Version >= 14 Then
                    PanelDataEndAddress = 810
                Else
                    PanelDataEndAddress = 753
                End If
            Else
                If Globals.cCustomer.Version >= 21 Then
                    PanelDataEndAddress = 763
                Else
                    PanelDataEndAddress = 731
                End If
            End If
        End Get
    End Property

    Public ReadOnly Property NumberOfEventHistoryRecords() As Integer
        Get
            NumberOfEventHistoryRecords = EVENT_HISTORY_RECORDS_V21
        End Get
    End Property

    ''' <summary>
    ''' Picks the cellular constant when IsCellular accepts the global customer's model, so the
    ''' Expand models report a different latest version from the rest.
    ''' </summary>
    Public ReadOnly Property LatestVersion() As Integer Implements ILorroTix.LatestVersion
        Get
            If IsCellular(Globals.cCustomer.ProductModel) Then
                LatestVersion = LATEST_VERSION_CELLULAR
            Else
                LatestVersion = LATEST_VERSION
            End If
        End Get
    End Property

    ''' <summary>
    ''' The same constant is returned whether or not the model is cellular.
    ''' </summary>
    Public ReadOnly Property DatabaseVersionMSB() As Integer Implements ILorroTix.DatabaseVersionMSB
        Get
            Dim intReturnValue As Integer
            IsCellular(Globals.cCustomer.ProductModel)
            intReturnValue = DATABASE_VERSION_MSB
            DatabaseVersionMSB = intReturnValue
        End Get
    End Property

    Public ReadOnly Property DatabaseVersionLSB() As Integer Implements ILorroTix.DatabaseVersionLSB
        Get
            Dim intReturnValue As Integer
            IsCellular(Globals.cCustomer.ProductModel)
            intReturnValue = DATABASE_VERSION_LSB
            DatabaseVersionLSB = intReturnValue
        End Get
    End Property

    Public Property UploadCompleted() As Boolean Implements ILorroTix.UploadCompleted
        Get
            UploadCompleted = blnUploadCompleted
        End Get
        Set(ByVal Value As Boolean)
            blnUploadCompleted = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps each requested setting to a fixed value or list; any value type not listed falls
    ''' through to the caller's DefaultValue. Option Strict Off lets the Integer and Boolean results
    ''' come back as Object. The UDLCommsFunctionList case returns the field's own list object, so a
    ''' caller that changes it changes the list held here.
    ''' </summary>
    Public Function getValue(ByVal ValueType As ILorroTix.ValueTypes, ByVal DefaultValue As Object) As Object Implements ILorroTix.getValue
        Select Case ValueType
            Case ILorroTix.ValueTypes.DirectConnectBaudRate
                getValue = DirectConnectBaudRate
            Case ILorroTix.ValueTypes.AutoBaudRates
                getValue = getAutoBaudRateList()
            Case ILorroTix.ValueTypes.DirectConnectReceiveTransmitGap
                getValue = DirectConnectReceiveTransmitGap
            Case ILorroTix.ValueTypes.ModemCommsReceiveTransmitGap
                getValue = ModemCommsReceiveTransmitGap
            Case ILorroTix.ValueTypes.ConstantCarrier
                getValue = True
            Case ILorroTix.ValueTypes.UDLCommsFunctionList
                getValue = UDLCommsFunctionList
            Case ILorroTix.ValueTypes.ProductTime
                getValue = ProductTime()
            Case ILorroTix.ValueTypes.ModemBaudRate
                getValue = 1200
            Case Else
                getValue = DefaultValue
        End Select
    End Function

    ''' <summary>
    ''' Builds a new list on each call, ordered from fastest to slowest rate.
    ''' </summary>
    Public Function getAutoBaudRateList() As Collections.Generic.List(Of Integer)
        getAutoBaudRateList = New Collections.Generic.List(Of Integer) From {115200, 57600, 38400, 19200, 9600}
    End Function

    Friend Sub ResetProductOptionsChanged()
        CheckData.ResetItemsChanged(260)
    End Sub

    ''' <summary>
    ''' This and the other private ILorroTix members forward to the Friend member of the same name,
    ''' so interface callers and callers inside the assembly run one body.
    ''' </summary>
    Private Sub ILorroTix_ResetProductOptionsChanged() Implements ILorroTix.ResetProductOptionsChanged
        Me.ResetProductOptionsChanged()
    End Sub

    Private Sub SetCurrentPage(ByVal SelectedPage As String) Handles MedicalAlarmPages.SelectedPageChanged
        strCurrentPage = SelectedPage
    End Sub

    ''' <summary>
    ''' Returns the inclusive address ranges to transfer for one comms function. Program options
    ''' come in two blocks whose bounds depend on cellular or not and on the version; the other data
    ''' types use fixed ranges. A data type not handled here, or program options with a transmission
    ''' type other than send or receive, gives an empty list.
    ''' </summary>
    Friend Function getAddressBlocks(ByVal CustomerProductDetails As clsCustomer, ByVal CommsFunction As UDLCommsFunction) As Collections.Generic.List(Of AddressRange)
        getAddressBlocks = New List(Of AddressRange)
        Select Case CommsFunction.DataType

            Case LorroTix.ProductDataTypes.ProgramOptionsData
                ' The branch is chosen from Globals.cCustomer's model and version, while the
                ' blocks ending at PanelDataEndAddress take the model from CustomerProductDetails.
                If IsCellular(Globals.cCustomer.ProductModel) Then
                    If Globals.cCustomer.Version >= 19 Then
                        ' Send and receive get the same ranges. In every version branch the second
                        ' block starts 97 past the end of the first, leaving 96 addresses out;
                        ' here that is 508 through 603.
                        If CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.SendData Then
                            getAddressBlocks.Add(New AddressRange(60, 507))
                            ' 966 equals PanelDataEndAddress for a cellular model at version 19 or
                            ' later, so the fixed end and the property agree.
                            getAddressBlocks.Add(New AddressRange(604, 966))
                        ElseIf CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.ReceiveData Then
                            getAddressBlocks.Add(New AddressRange(60, 507))
                            getAddressBlocks.Add(New AddressRange(604, 966))
                        End If
                    ElseIf Globals.cCustomer.Version >= 16 Then
                        If CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.SendData Then
                            ' Cellular at version 16 to 18: 60 to 475 and 572 to 934, matching
                            ' PanelDataEndAddress for that range.
                            getAddressBlocks.Add(New AddressRange(60, 475))
                            getAddressBlocks.Add(New AddressRange(572, 934))
                        ElseIf CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.ReceiveData Then
                            getAddressBlocks.Add(New AddressRange(60, 475))
                            getAddressBlocks.Add(New AddressRange(572, 934))
                        End If
                    ElseIf Globals.cCustomer.Version >= 14 Then
                        If CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.SendData Then
                            ' Cellular at version 14 or 15: 60 to 351 and 448 to 810.
                            getAddressBlocks.Add(New AddressRange(60, 351))
                            getAddressBlocks.Add(New AddressRange(448, 810))
                        ElseIf CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.ReceiveData Then
                            getAddressBlocks.Add(New AddressRange(60, 351))
                            getAddressBlocks.Add(New AddressRange(448, 810))
                        End If
                        '*********Start of Changes for Version 12 product**********
                    Else
                        ' Cellular below version 14 uses the same bounds as older non-cellular
                        ' models, but PanelDataEndAddress gives 753 for a cellular model, so for
                        ' example version 12 yields 60 to 315 and 412 to 753.
                        If CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.SendData Then
                            getAddressBlocks.Add(New AddressRange(60, 315))
                            getAddressBlocks.Add(New AddressRange(412, PanelDataEndAddress(CustomerProductDetails.ProductModel)))
                        ElseIf CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.ReceiveData Then
                            getAddressBlocks.Add(New AddressRange(60, 315))
                            getAddressBlocks.Add(New AddressRange(412, PanelDataEndAddress(CustomerProductDetails.ProductModel)))
                        End If
                        '*********End of Changes for Version 12 product**********
                    End If
                Else
                    ' Non-cellular at version 21 or later: 60 to 347 and 444 to 763, the end
                    ' coming from PanelDataEndAddress.
                    If Globals.cCustomer.Version >= 21 Then
                        If CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.SendData Then
                            getAddressBlocks.Add(New AddressRange(60, 347))
                            getAddressBlocks.Add(New AddressRange(444, PanelDataEndAddress(CustomerProductDetails.ProductModel)))
                        ElseIf CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.ReceiveData Then
                            getAddressBlocks.Add(New AddressRange(60, 347))
                            getAddressBlocks.Add(New AddressRange(444, PanelDataEndAddress(CustomerProductDetails.ProductModel)))
                        End If
                    Else
                        ' Non-cellular below version 21: 60 to 315 and 412 to 731.
                        If CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.SendData Then
                            getAddressBlocks.Add(New AddressRange(60, 315))
                            getAddressBlocks.Add(New AddressRange(412, PanelDataEndAddress(CustomerProductDetails.ProductModel)))
                        ElseIf CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.ReceiveData Then
                            getAddressBlocks.Add(New AddressRange(60, 315))
                            getAddressBlocks.Add(New AddressRange(412, PanelDataEndAddress(CustomerProductDetails.ProductModel)))
                        End If
                    End If
                End If

            Case LorroTix.ProductDataTypes.EventsHistoryData
                getAddressBlocks.Add(New AddressRange(0, EVENT_HISTORY_LENGTH_V21 - 1))

            Case LorroTix.ProductDataTypes.ProductStatus
                ' Status reads the fixed range 512 to 601 for every model and version.
                getAddressBlocks.Add(New AddressRange(512, 601))

            Case LorroTix.ProductDataTypes.SmartHouseControlCommand
                ' A control command covers addresses 0 to 2 only.
                getAddressBlocks.Add(New AddressRange(0, 2))

        End Select
    End Function

    Private Function ILorroTix_getAddressBlocks(ByVal CustomerProductDetails As clsCustomer, ByVal CommsFunction As UDLCommsFunction) As Collections.Generic.List(Of AddressRange) Implements ILorroTix.getAddressBlocks
        ILorroTix_getAddressBlocks = Me.getAddressBlocks(CustomerProductDetails, CommsFunction)
    End Function

    ''' <summary>
    ''' Asks each created configuration page to write its form values back, page by page in this
    ''' order; pages never opened keep whatever the database already holds.
    ''' </summary>
    Friend Sub UpdateDatabaseFromPages()

        If Not (MedicalAlarmPhone Is Nothing) Then MedicalAlarmPhone.SaveFormData()
        If Not (MedicalAlarmClientPhoneServer Is Nothing) Then MedicalAlarmClientPhoneServer.SaveFormData()
        If Not (MedicalAlarmReport Is Nothing) Then MedicalAlarmReport.SaveFormData()
        If Not (MedicalAlarmPreferences Is Nothing) Then MedicalAlarmPreferences.SaveFormData()
        If Not (MedicalAlarmRadioDevices Is Nothing) Then MedicalAlarmRadioDevices.SaveFormData()

        If Not (MedicalAlarmEvents Is Nothing) Then MedicalAlarmEvents.SaveFormData()
        If Not (MedicalAlarmDoorbellTunes Is Nothing) Then MedicalAlarmDoorbellTunes.SaveFormData()
        If Not (MedicalAlarmIO Is Nothing) Then MedicalAlarmIO.SaveFormData()
        If Not (MedicalAlarmSystem Is Nothing) Then MedicalAlarmSystem.SaveFormData()
        If Not (MedicalAlarmCellular Is Nothing) Then MedicalAlarmCellular.SaveFormData()

        If Not (MedicalAlarmTimers Is Nothing) Then MedicalAlarmTimers.SaveFormData()
        If Not (MedicalAlarmTimersV2_1 Is Nothing) Then MedicalAlarmTimersV2_1.SaveFormData()
        If Not (MedicalAlarmDaylightSaving Is Nothing) Then MedicalAlarmDaylightSaving.SaveFormData()
        If Not (MedicalAlarmTime Is Nothing) Then MedicalAlarmTime.SaveFormData()
    End Sub

    Private Sub ILorroTix_UpdateDatabaseFromPages() Implements ILorroTix.UpdateDatabaseFromPages
        Me.UpdateDatabaseFromPages()
    End Sub

    Friend Sub RefreshFormData()
        ' The parameterless overload passes False, so the radio devices page is reloaded as well.
        RefreshFormData(False)
    End Sub

    Private Sub ILorroTix_RefreshFormData() Implements ILorroTix.RefreshFormData
        Me.RefreshFormData()
    End Sub

    ''' <summary>
    ''' Reloads each created page from stored data. With DefaultOptionsOnly True every page but the
    ''' radio devices page is reloaded, leaving that page's current form values as they are.
    ''' </summary>
    Friend Sub RefreshFormData(ByVal DefaultOptionsOnly As Boolean)

        If Not (MedicalAlarmPhone Is Nothing) Then MedicalAlarmPhone.RefreshFormData()
        If Not (MedicalAlarmClientPhoneServer Is Nothing) Then MedicalAlarmClientPhoneServer.RefreshFormData()
        If Not (MedicalAlarmReport Is Nothing) Then MedicalAlarmReport.RefreshFormData()
        If Not (MedicalAlarmPreferences Is Nothing) Then MedicalAlarmPreferences.RefreshFormData()
        If Not (MedicalAlarmEvents Is Nothing) Then MedicalAlarmEvents.RefreshFormData()
        If Not (MedicalAlarmDoorbellTunes Is Nothing) Then MedicalAlarmDoorbellTunes.RefreshFormData()
        If Not (MedicalAlarmIO Is Nothing) Then MedicalAlarmIO.RefreshFormData()
        If Not (MedicalAlarmSystem Is Nothing) Then MedicalAlarmSystem.RefreshFormData()
        If Not (MedicalAlarmCellular Is Nothing) Then MedicalAlarmCellular.RefreshFormData()
        If Not (MedicalAlarmTimers Is Nothing) Then MedicalAlarmTimers.RefreshFormData()
        If Not (MedicalAlarmTimersV2_1 Is Nothing) Then MedicalAlarmTimersV2_1.RefreshFormData()
        If Not (MedicalAlarmDaylightSaving Is Nothing) Then MedicalAlarmDaylightSaving.RefreshFormData()
        If Not (MedicalAlarmTime Is Nothing) Then MedicalAlarmTime.RefreshFormData()
        If Not (MedicalAlarmEventsHistory Is Nothing) Then MedicalAlarmEventsHistory.RefreshFormData()

        ' Don't refresh with the current program options unless we need to
        If DefaultOptionsOnly = False Then
            If Not (MedicalAlarmRadioDevices Is Nothing) Then MedicalAlarmRadioDevices.RefreshFormData()
        End If
    End Sub

    ''' <summary>
    ''' True for the six CellExpand models, three formats under each of two prefixes; this is a
    ''' subset of the models IsCellular accepts.
    ''' </summary>
    Public Shared Function IsCellularOnly(ByVal ProductModel As LorroTix.ProductModels) As Boolean
        Select Case ProductModel
            Case LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandV4, LorroTix.ProductModels.MelnoLixMedicalAlarmCellExpandV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarmCellExpandContactIDV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandBritishDTMFV4, LorroTix.ProductModels.MelnoLixMedicalAlarmCellExpandBritishDTMFV4

                Return True

            Case Else
                Return False

        End Select
    End Function

    ''' <summary>
    ''' True for eighteen models: the CellExpand, BlueToothExpand and 2WayExpand families, each in
    ''' three formats under two prefixes. Models named Cellular or CellularPSTN without Expand are
    ''' not in this list and return False.
    ''' </summary>
    Public Shared Function IsCellular(ByVal ProductModel As LorroTix.ProductModels) As Boolean
        Select Case ProductModel
            Case LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandV4, LorroTix.ProductModels.MelnoLixMedicalAlarmCellExpandV4, _
                    LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarmCellExpandContactIDV4, _
                    LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandBritishDTMFV4, LorroTix.ProductModels.MelnoLixMedicalAlarmCellExpandBritishDTMFV4 _
                    , LorroTix.ProductModels.ZensavioMedicalAlarmBlueToothExpandV4, LorroTix.ProductModels.MelnoLixMedicalAlarmBlueToothExpandV4, _
                    LorroTix.ProductModels.ZensavioMedicalAlarmBlueToothExpandContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarmBlueToothExpandContactIDV4, _
                    LorroTix.ProductModels.ZensavioMedicalAlarmBlueToothExpandBritishDTMFV4, LorroTix.ProductModels.MelnoLixMedicalAlarmBlueToothExpandBritishDTMFV4 _
                    , LorroTix.ProductModels.ZensavioMedicalAlarm2WayExpandV4, LorroTix.ProductModels.MelnoLixMedicalAlarm2WayExpandV4, _
                    LorroTix.ProductModels.ZensavioMedicalAlarm2WayExpandContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarm2WayExpandContactIDV4, _
                    LorroTix.ProductModels.ZensavioMedicalAlarm2WayExpandBritishDTMFV4, LorroTix.ProductModels.MelnoLixMedicalAlarm2WayExpandBritishDTMFV4

                Return True

            Case Else
                Return False

        End Select
    End Function

    ''' <summary>
    ''' True for twelve models: the plain 2Way and 2WayExpand families in three formats under two
    ''' prefixes. Any model not named in the list returns False, whatever its name contains.
    ''' </summary>
    Public Shared Function IsTwoWay(ByVal ProductModel As LorroTix.ProductModels) As Boolean
        Select Case ProductModel
            Case LorroTix.ProductModels.ZensavioMedicalAlarm2WayV4, LorroTix.ProductModels.MelnoLixMedicalAlarm2WayV4, _
                LorroTix.ProductModels.ZensavioMedicalAlarm2WayContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarm2WayContactIDV4, _
                LorroTix.ProductModels.MelnoLixMedicalAlarm2WayBritishDTMFV4, LorroTix.ProductModels.ZensavioMedicalAlarm2WayBritishDTMFV4, _
                LorroTix.ProductModels.ZensavioMedicalAlarm2WayExpandV4, LorroTix.ProductModels.MelnoLixMedicalAlarm2WayExpandV4, _
                LorroTix.ProductModels.ZensavioMedicalAlarm2WayExpandContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarm2WayExpandContactIDV4, _
                LorroTix.ProductModels.ZensavioMedicalAlarm2WayExpandBritishDTMFV4, LorroTix.ProductModels.MelnoLixMedicalAlarm2WayExpandBritishDTMFV4

                Return True

            Case Else
                Return False

        End Select
    End Function

    ''' <summary>
    ''' Gives exactly the same answer as IsContactID for every model.
    ''' </summary>
    Public Shared Function IsSecurity(ByVal ProductModel As LorroTix.ProductModels) As Boolean
        Return IsContactID(ProductModel)
    End Function

    ''' <summary>
    ''' The Expand ContactID models are listed too, as their names say.
    ''' </summary>
    Public Shared Function IsContactID(ByVal ProductModel As LorroTix.ProductModels) As Boolean
        ' Eighteen models, nine under each prefix: plain, Cellular, BlueTooth, 2Way, CellularPSTN,
        ' 2Way CellularPSTN and the three Expand families, each in ContactID format.
        Select Case ProductModel
            Case LorroTix.ProductModels.ZensavioMedicalAlarmContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarmContactIDV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmCellularContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarmCellularContactIDV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmBlueToothContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarmBlueToothContactIDV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarm2WayContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarm2WayContactIDV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmCellularPSTNContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarmCellularPSTNContactIDV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_ContactID, LorroTix.ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_ContactID, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarmCellExpandContactIDV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmBlueToothExpandContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarmBlueToothExpandContactIDV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarm2WayExpandContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarm2WayExpandContactIDV4

                Return True

            Case Else
                Return False

        End Select
    End Function

    ''' <summary>
    ''' The Ademco models, and the Expand models with no format in their names (as the plain 2Way
    ''' names stand for 2Way Ademco models). Every other model returns False.
    ''' </summary>
    Public Shared Function IsAdemco(ByVal ProductModel As LorroTix.ProductModels) As Boolean
        ' Sixteen models. The non-Expand entries use a different brand prefix from the Expand
        ' ones, so a model's name alone does not settle the result; check the list itself.
        Select Case ProductModel
            Case LorroTix.ProductModels.ZensavioMedicalAlarmAdemcoV4, LorroTix.ProductModels.PrirenoMedicalAlarmAdemcoV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmCellularAdemcoV4, LorroTix.ProductModels.PrirenoMedicalAlarmCellularAdemcoV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarm2WayAdemcoV4, LorroTix.ProductModels.PrirenoMedicalAlarm2WayAdemcoV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmCellularPSTNAdemcoV4, LorroTix.ProductModels.PrirenoMedicalAlarmCellularPSTNAdemcoV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_Ademco, LorroTix.ProductModels.PrirenoMedicalAlarmV4_2Way_CellularPSTN_Ademco, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandV4, LorroTix.ProductModels.MelnoLixMedicalAlarmCellExpandV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmBlueToothExpandV4, LorroTix.ProductModels.MelnoLixMedicalAlarmBlueToothExpandV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarm2WayExpandV4, LorroTix.ProductModels.MelnoLixMedicalAlarm2WayExpandV4

                Return True

            Case Else
                Return False

        End Select
    End Function

    ''' <summary>
    ''' The British DTMF models, the Expand ones included.
    ''' </summary>
    Public Shared Function IsBritishDTMF(ByVal ProductModel As LorroTix.ProductModels) As Boolean
        ' Sixteen models across eight families, each under two prefixes; the order of the two
        ' prefixes varies from line to line but has no effect on the result.
        Select Case ProductModel
            Case LorroTix.ProductModels.MelnoLixMedicalAlarmBritishDTMFV4, LorroTix.ProductModels.ZensavioMedicalAlarmBritishDTMFV4, _
                 LorroTix.ProductModels.MelnoLixMedicalAlarmCellularBritishDTMFV4, LorroTix.ProductModels.ZensavioMedicalAlarmCellularBritishDTMFV4, _
                 LorroTix.ProductModels.MelnoLixMedicalAlarm2WayBritishDTMFV4, LorroTix.ProductModels.ZensavioMedicalAlarm2WayBritishDTMFV4, _
                 LorroTix.ProductModels.MelnoLixMedicalAlarmCellularPSTNBritishDTMFV4, LorroTix.ProductModels.ZensavioMedicalAlarmCellularPSTNBritishDTMFV4, _
                 LorroTix.ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF, LorroTix.ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandBritishDTMFV4, LorroTix.ProductModels.MelnoLixMedicalAlarmCellExpandBritishDTMFV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarmBlueToothExpandBritishDTMFV4, LorroTix.ProductModels.MelnoLixMedicalAlarmBlueToothExpandBritishDTMFV4, _
                 LorroTix.ProductModels.ZensavioMedicalAlarm2WayExpandBritishDTMFV4, LorroTix.ProductModels.MelnoLixMedicalAlarm2WayExpandBritishDTMFV4

                Return True

            Case Else
                Return False

        End Select
    End Function

End Class
