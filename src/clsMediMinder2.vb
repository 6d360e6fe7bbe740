' Adapts the MediMinder2 product family to the ILorroTix interface. It supplies the constants,
' address ranges and settings that callers ask for, builds and tears down the tree of option pages
' for the current customer, and issues the SQL that adds or deletes that customer's product rows.
' The page fields are created together in setNodes, reached through getProductDetailsDisplay, and
' disposed and cleared together in CloseProductForms. UpdateDatabaseFromPages and RefreshFormData
' act only on pages that exist at the time. Events from the page container are passed on as the
' interface's close and hang-up events, and page data is saved before the close request is raised.
Partial Public Class clsMediMinder2
    Implements ILorroTix


#Region "Variables"
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on SetCurrentPage, CloseProductPages and HangUp
    ''' follow whichever container getProductDetailsDisplay last assigned here.
    ''' </summary>
    Private WithEvents MediMinder2Pages As pageProductDetails3
    Private MediMinder2ClientPhoneServer As pageMediMinder2ClientPhoneServer
    Private MediMinder2Report As pageMediMinder2Report
    Private MediMinder2Cellular As pageMediMinder2Cellular
    Private MediMinder2Preferences As pageMediMinder2Preferences
    Private MediMinder2RadioDevices As pageMediMinder2RadioDevices
    Private MediMinder2IO As pageMediMinder2IO
    Private MediMinder2System As pageMediMinder2System
    Private MediMinder2Timers As pageMediMinder2Timers
    Private MediMinder2DoorbellTunes As pageMediMinder2Melody
    Private MediMinder2DaylightSaving As pageMediMinder2DaylightSaving
    Private WithEvents MediMinder2EventsHistory As pageMediMinder2EventHistory
    Private SelectedUDLFunction As clsCustomer.ZenritroCommsFunctions
    Private WithEvents CommunicationLinkMenu As ContextMenuStrip
    Private WithEvents MediMinder2Time As pageMediMinder2Time
    Private UDLCommsFunctionList As List(Of UDLCommsFunction)
    ''' <summary>
    ''' Holds the node key of the last page the container reported as selected, so that a
    ''' CurrentPage request to getProductDetailsDisplay can reopen that page.
    ''' </summary>
    Private strCurrentPage As String
    Private bytCommandData() As Byte
    Private blnUploadCompleted As Boolean
    Private CurrentProductTime As Date

    ''' <summary>
    ''' Returned to callers through MaximumPacketDataLength.
    ''' </summary>
    Private Const MAX_PACKET_DATA_LENGTH As Integer = 124
    ''' <summary>
    ''' Used as the version threshold for the panel end address and the address blocks. setNodes
    ''' also uses it as the tree icon size, so changing it changes that size too.
    ''' </summary>
    Private Const LATEST_VERSION As Integer = 16

    'Database Version
    Private Const DATABASE_VERSION_MSB As Integer = 4
    Private Const DATABASE_VERSION_LSB As Integer = 0

    'Event History
    Private Const EVENT_HISTORY_RECORDS As Integer = 192
    ''' <summary>
    ''' 3072 bytes over 192 records gives 16 bytes per event record. getAddressBlocks requests this
    ''' whole length as one range.
    ''' </summary>
    Private Const EVENT_HISTORY_LENGTH As Integer = 3072

    Private Const DirectConnectBaudRate As Integer = 0
    Private Const DirectConnectReceiveTransmitGap As Integer = 1
    Private Const ModemCommsReceiveTransmitGap As Integer = 1
#End Region

#Region "Events"
    Public Event RequestCloseProductPages As ILorroTix.RequestCloseProductPagesEventHandler Implements ILorroTix.RequestCloseProductPages
    Private Event RequestHangUp As ILorroTix.RequestHangupEventHandler Implements ILorroTix.RequestHangup
    Public Event RequestUpDownload As ILorroTix.RequestUpDownloadEventHandler Implements ILorroTix.RequestUpDownload
#End Region

#Region "Properties"

#Region "From Interface"

    ''' <summary>
    ''' Not part of the interface; getValue returns it for the ProductTime value type.
    ''' </summary>
    Public Property ProductTime As Date
        Get
            Return CurrentProductTime
        End Get
        Set(value As Date)
            CurrentProductTime = value
        End Set
    End Property

    ''' <summary>
    ''' Always True for this product, so client-code checking never rejects a MediMinder2 unit.
    ''' </summary>
    Friend ReadOnly Property VerifyClientCode() As Boolean Implements ILorroTix.VerifyClientCode
        Get
            VerifyClientCode = True
        End Get
    End Property
    Friend ReadOnly Property ClientAccountNumber() As String Implements ILorroTix.ClientAccountNumber
        Get
            ' Reads the account number from the ClientAccountNumber column of tblMediMinder2 for
            ' the current global customer, not for any customer passed in.
            ClientAccountNumber = LorroTix.getClientAccountNumber(Globals.cCustomer.CustomerID, "tblMediMinder2", "ClientAccountNumber")
        End Get
    End Property
    Friend ReadOnly Property MaximumPacketDataLength() As Integer Implements ILorroTix.MaximumPacketDataLength
        Get
            MaximumPacketDataLength = MAX_PACKET_DATA_LENGTH
        End Get
    End Property

    ''' <summary>
    ''' Default property, which is why getAddressBlocks can call it as Me(model, version). Worked
    ''' values: version 16 or above gives 959, versions 14 and 15 give 941, and version 13 or below
    ''' gives 922.
    ''' </summary>
    Friend Default ReadOnly Property PanelDataEndAddress(ProductModel As LorroTix.ProductModels, ProductVersion As Integer) As Integer
        Get
            If ProductVersion >= LATEST_VERSION Then
                PanelDataEndAddress = 959
            ElseIf ProductVersion >= 15 Then
                PanelDataEndAddress = 941
            ElseIf ProductVersion >= 14 Then
                PanelDataEndAddress = 941
            Else
                PanelDataEndAddress = 922
            End If
        End Get
    End Property
    Public ReadOnly Property NumberOfEventHistoryRecords As Integer
        Get
            NumberOfEventHistoryRecords = EVENT_HISTORY_RECORDS
        End Get
    End Property

    Public ReadOnly Property LatestVersion As Integer Implements ILorroTix.LatestVersion
        Get
            LatestVersion = LATEST_VERSION
        End Get
    End Property

    Public ReadOnly Property DatabaseVersionMSB As Integer Implements ILorroTix.DatabaseVersionMSB
        Get
            DatabaseVersionMSB = DATABASE_VERSION_MSB
        End Get
    End Property
    Public ReadOnly Property DatabaseVersionLSB As Integer Implements ILorroTix.DatabaseVersionLSB
        Get
            DatabaseVersionLSB = DATABASE_VERSION_LSB
        End Get
    End Property

    Public Property UploadCompleted As Boolean Implements ILorroTix.UploadCompleted
        Get
            Return blnUploadCompleted
        End Get
        Set(value As Boolean)
            blnUploadCompleted = value
        End Set
    End Property

    ''' <summary>
    ''' Each known value type maps to a fixed constant or to live state. Any type not listed returns
    ''' the caller's DefaultValue unchanged, so adding a new ValueTypes member needs a new Case here
    ''' before this product reports anything other than the caller's default.
    ''' </summary>
    Public Function getValue(ValueType As ILorroTix.ValueTypes, DefaultValue As Object) As Object Implements ILorroTix.getValue
        Select Case ValueType
            Case ILorroTix.ValueTypes.DirectConnectBaudRate
                getValue = DirectConnectBaudRate
            Case ILorroTix.ValueTypes.AutoBaudRates
                ' Returns a new list on each call, so callers may change it without touching later
                ' results.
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
                getValue = ProductTime
            Case ILorroTix.ValueTypes.ModemBaudRate
                getValue = 1200
            Case Else
                getValue = DefaultValue         'Return default value
        End Select
    End Function

    Public Function getAutoBaudRateList() As List(Of Integer)
        ' Rates are listed from highest to lowest, which is the order a caller walking the list
        ' would try them in.
        Return New List(Of Integer) From {115200, 57600, 38400, 19200, 9600}
    End Function

    Friend Sub ResetProductOptionsChanged() Implements ILorroTix.ResetProductOptionsChanged
        Call CheckData.ResetItemsChanged(193)
    End Sub
    ''' <summary>
    ''' Only the Guardian2 ContactID model counts as security. Every other model, including
    ''' ZensavioMediMinder2, returns False.
    ''' </summary>
    Public Shared Function IsSecurity(ProductModel As LorroTix.ProductModels) As Boolean
        Select Case ProductModel
            Case LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID
                Return True
            Case Else
                Return False
        End Select
    End Function

#End Region

    ''' <summary>
    ''' Runs whenever the container changes page, so strCurrentPage always holds the key of the last
    ''' page shown before the pages were closed.
    ''' </summary>
    Private Sub SetCurrentPage(ByVal SelectedPage As String) Handles MediMinder2Pages.SelectedPageChanged
        strCurrentPage = SelectedPage
    End Sub
    ''' <summary>
    ''' Returns an empty list for any data type not listed, and for program options whose
    ''' transmission type is neither send nor receive.
    ''' </summary>
    Friend Function getAddressBlocks(CustomerProductDetails As clsCustomer, CommsFunction As UDLCommsFunction) As List(Of AddressRange) Implements ILorroTix.getAddressBlocks
        getAddressBlocks = New List(Of AddressRange)
        Select Case CommsFunction.DataType
            Case LorroTix.ProductDataTypes.ProgramOptionsData
                If CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.SendData Then
                    'Note tx to radio sub-module contains Ctrl bytes 880-947 & 1100-1103 )ignored by unit
                    If CustomerProductDetails.Version >= LATEST_VERSION Then
                        ' Version 16 and above sends one block, from 40 to the panel end address,
                        ' 959.
                        getAddressBlocks.Add(New AddressRange(0 + 40, Me(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)))
                    Else
                        ' Before version 16 a send skips addresses 440 to 455. For version 15 this
                        ' gives 60–439 and 456–941.
                        getAddressBlocks.Add(New AddressRange(0 + 60, 439))
                        getAddressBlocks.Add(New AddressRange(456, (Me(CustomerProductDetails.ProductModel, CustomerProductDetails.Version))))
                    End If
                ElseIf CommsFunction.TransmissionType = UDLCommsFunction.TransmissionTypes.ReceiveData Then
                    If CustomerProductDetails.Version >= LATEST_VERSION Then
                        getAddressBlocks.Add(New AddressRange(0 + 40, Me(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)))
                    Else
                        ' A receive before version 16 has no gap: version 15 reads 60–941 as one
                        ' block.
                        getAddressBlocks.Add(New AddressRange(0 + 60, Me(CustomerProductDetails.ProductModel, CustomerProductDetails.Version)))
                    End If
                End If

            Case LorroTix.ProductDataTypes.EventsHistoryData
                ' With a length of 3072 the block runs from 0 to 3071.
                getAddressBlocks.Add(New AddressRange(0, EVENT_HISTORY_LENGTH - 1))

            Case LorroTix.ProductDataTypes.ProductStatus
                ' A fixed 90-byte status window, 512–601, that does not depend on version.
                getAddressBlocks.Add(New AddressRange(512, 601))

            Case LorroTix.ProductDataTypes.SmartHouseControlCommand
                getAddressBlocks.Add(New AddressRange(0, 2))

        End Select
    End Function

    ''' <summary>
    ''' Copies each open page back into its stored variables. Pages that are Nothing, whether never
    ''' built or already closed, are skipped.
    ''' </summary>
    Friend Sub UpdateDatabaseFromPages() Implements ILorroTix.UpdateDatabaseFromPages
        'Load data from the forms into the variables
        If Not (MediMinder2ClientPhoneServer Is Nothing) Then MediMinder2ClientPhoneServer.SaveFormData()
        If Not (MediMinder2Report Is Nothing) Then MediMinder2Report.SaveFormData()
        If Not (MediMinder2Cellular Is Nothing) Then MediMinder2Cellular.SaveFormData()
        If Not (MediMinder2ClientPhoneServer Is Nothing) Then MediMinder2ClientPhoneServer.SaveFormData()
        If Not (MediMinder2Preferences Is Nothing) Then MediMinder2Preferences.SaveFormData()
        If Not (MediMinder2RadioDevices Is Nothing) Then MediMinder2RadioDevices.SaveFormData()
        If Not (MediMinder2DoorbellTunes Is Nothing) Then MediMinder2DoorbellTunes.SaveFormData()
        If Not (MediMinder2IO Is Nothing) Then MediMinder2IO.SaveFormData()
        If Not (MediMinder2System Is Nothing) Then MediMinder2System.SaveFormData()
        If Not (MediMinder2Timers Is Nothing) Then MediMinder2Timers.SaveFormData()
        If Not (MediMinder2DaylightSaving Is Nothing) Then MediMinder2DaylightSaving.SaveFormData()
        If Not (MediMinder2Time Is Nothing) Then MediMinder2Time.SaveFormData()
    End Sub

    Friend Sub RefreshFormData() Implements ILorroTix.RefreshFormData
        ' The interface form always refreshes every page, including Radio Devices.
        RefreshFormData(False)
    End Sub

    ''' <summary>
    ''' Pushes stored values back into each page that exists. When DefaultOptionsOnly is True, the
    ''' Radio Devices page is not refreshed. This matches the default message, which leaves radio
    ''' devices alone, and the delete statements, which keep the radio table in that case.
    ''' </summary>
    Friend Sub RefreshFormData(DefaultOptionsOnly As Boolean)
        'Load data from the variables into the forms
        If Not (MediMinder2ClientPhoneServer Is Nothing) Then MediMinder2ClientPhoneServer.RefreshFormData()
        If Not (MediMinder2Report Is Nothing) Then MediMinder2Report.RefreshFormData()
        If Not (MediMinder2Cellular Is Nothing) Then MediMinder2Cellular.RefreshFormData()
        If Not (MediMinder2Preferences Is Nothing) Then MediMinder2Preferences.RefreshFormData()
        If Not (MediMinder2DoorbellTunes Is Nothing) Then MediMinder2DoorbellTunes.RefreshFormData()
        If Not (MediMinder2IO Is Nothing) Then MediMinder2IO.RefreshFormData()
        If Not (MediMinder2System Is Nothing) Then MediMinder2System.RefreshFormData()
        If Not (MediMinder2Timers Is Nothing) Then MediMinder2Timers.RefreshFormData()
        If Not (MediMinder2DaylightSaving Is Nothing) Then MediMinder2DaylightSaving.RefreshFormData()
        If Not (MediMinder2Time Is Nothing) Then MediMinder2Time.RefreshFormData()
        If Not (MediMinder2EventsHistory Is Nothing) Then MediMinder2EventsHistory.RefreshFormData()

        If Not DefaultOptionsOnly Then If Not (MediMinder2RadioDevices Is Nothing) Then MediMinder2RadioDevices.RefreshFormData()

    End Sub

    Friend Function getProductDetailsDisplay(DataForm As LorroTix.PagesToShow) As Control Implements ILorroTix.getProductDetailsDisplay
        ' Disposes any earlier set of pages first, so the old page objects are released before
        ' their fields are replaced with new ones.
        If Not (MediMinder2Pages Is Nothing) Then Call CloseProductForms()
        MediMinder2Pages = New pageProductDetails3
        MediMinder2Pages.ShowDefaultButton = True

        ' Every model takes the single Case Else branch, so all MediMinder2 variants get the same
        ' logo, image and pages.
        Select Case Globals.cCustomer.ProductModel
            Case Else

                MediMinder2Pages.LogoImage = My.Resources.ZensavioLogo40
                MediMinder2Pages.ProductImage = My.Resources.MediGuardian58x40
                Call setNodes(MediMinder2Pages)
                MediMinder2Pages.lblProductName.Text = LorroTix.ProductTypeText(Globals.cCustomer.ProductModel)
                ' The stored version is in tenths: version 16 shows as "Version 1.6" and version 9
                ' as "Version 0.9".
                MediMinder2Pages.lblProductVersion.Text = "Version " & CSng(Globals.cCustomer.Version / 10).ToString("F1")
                MediMinder2Pages.ShowHangUpButton = Globals.cCustomer.Connected
                MediMinder2Pages.DefaultMessage = "All Options will be set to Default Values except Radio Devices." & vbNewLine & _
                                "Are you sure you want to continue?"
        End Select

        Select Case DataForm
            Case LorroTix.PagesToShow.FirstPage
                ' This key must match the Name that setNodes gives the Client / Phone / Server
                ' node.
                MediMinder2Pages.SelectedPage = "ClientPhoneReports"
            Case LorroTix.PagesToShow.CurrentPage
                ' Any other DataForm value leaves the container's SelectedPage as it was when
                ' built.
                MediMinder2Pages.SelectedPage = strCurrentPage
        End Select

        getProductDetailsDisplay = MediMinder2Pages

    End Function

    ''' <summary>
    ''' Creates every page object and then the tree that points to them. It must run before the
    ''' Save, Refresh or Close routines can reach any page. The node keys set here are what
    ''' SelectedPage and strCurrentPage refer to.
    ''' </summary>
    Private Sub setNodes(ProductForm As pageProductDetails3)
        MediMinder2ClientPhoneServer = New pageMediMinder2ClientPhoneServer
        MediMinder2Report = New pageMediMinder2Report
        MediMinder2Cellular = New pageMediMinder2Cellular
        MediMinder2Preferences = New pageMediMinder2Preferences
        MediMinder2RadioDevices = New pageMediMinder2RadioDevices
        MediMinder2DoorbellTunes = New pageMediMinder2Melody
        MediMinder2IO = New pageMediMinder2IO
        MediMinder2System = New pageMediMinder2System
        MediMinder2Timers = New pageMediMinder2Timers
        MediMinder2DaylightSaving = New pageMediMinder2DaylightSaving
        ' Only the time page receives this instance when it is built.
        MediMinder2Time = New pageMediMinder2Time(Me)
        MediMinder2EventsHistory = New pageMediMinder2EventHistory
        Dim PageImageList As New ImageList
        With PageImageList
            .ColorDepth = ColorDepth.Depth32Bit
            ' LATEST_VERSION is 16, so the icons are 16 by 16 pixels.
            .ImageSize = New Size(LATEST_VERSION, LATEST_VERSION)
            .Images.Add("Options", My.Resources.Options16)
            .Images.Add("ProductOptions", My.Resources.ProgramIcon)
            .Images.Add("Phone", My.Resources.Phone16B)
            .Images.Add("Report", My.Resources.Report16)
            .Images.Add("Time", My.Resources.Clock16)
            .Images.Add("Sun", My.Resources.Sun16)
            .Images.Add("IO", My.Resources.IO16)
            .Images.Add("Timer", My.Resources.Timer16)
            .Images.Add("Note", My.Resources.NoteB16)
            .Images.Add("Transmit", My.Resources.Transmit16)
            .Images.Add("Event", My.Resources.Events16)
            .Images.Add("Level", My.Resources.Levels16)
            .Images.Add("MobilePhone", My.Resources.MobilePhone16)
            .Images.Add("History", My.Resources.ClockHistory16)
        End With

        ProductForm.TreeImageList = PageImageList
        Dim SubNodes As New List(Of TreeNode)
        Dim Nodes As New List(Of TreeNode)
        SubNodes.Clear()
        Nodes.Clear()
        SubNodes.Add(NewTreeNode("ClientPhoneReports", "Client / Phone / Server", MediMinder2ClientPhoneServer, "Phone"))
        SubNodes.Add(NewTreeNode("RadioDevices", "Radio Devices", MediMinder2RadioDevices, "Transmit"))
        SubNodes.Add(NewTreeNode("InputOutput", "Input / Output", MediMinder2IO, "IO"))
        ' Uses the overload with no image key, so this node has no icon of its own.
        SubNodes.Add(NewTreeNode("Preferences", "Preferences", MediMinder2Preferences))
        SubNodes.Add(NewTreeNode("System", "System", MediMinder2System, "Level"))
        SubNodes.Add(NewTreeNode("Cellular", "Cellular", MediMinder2Cellular, "MobilePhone"))
        SubNodes.Add(NewTreeNode("DaylightSaving", "Daylight Saving", MediMinder2DaylightSaving, "Sun"))
        SubNodes.Add(NewTreeNode("Timers", "Timers", MediMinder2Timers, "Timer"))
        SubNodes.Add(NewTreeNode("Report", "Report", MediMinder2Report, "Report"))
        SubNodes.Add(NewTreeNode("Melody", "Melody", MediMinder2DoorbellTunes, "Note"))
        ' The Product Options parent carries no page in its Tag; only its ten children and the two
        ' top-level nodes have pages.
        Nodes.Add(NewTreeNodeWithChildren("ProductOptions", "Product Options", Nothing, SubNodes.ToArray, "ProductOptions"))
        Nodes.Add(NewTreeNode("Time", "Set Time & Date", MediMinder2Time, "Time"))
        Nodes.Add(NewTreeNode("EventsHistory", "Events History", MediMinder2EventsHistory, "History"))

        ProductForm.TreeNodes = Nodes.ToArray
    End Sub

    ''' <summary>
    ''' Stores the page control in Tag and uses the same key for the normal and selected image, so
    ''' the icon does not change when the node is selected.
    ''' </summary>
    Private Function NewTreeNode(NodeKey As String, NodeText As String, Page As Control, ImageKey As String) As TreeNode
        NewTreeNode = New TreeNode(NodeText)
        With NewTreeNode
            .Name = NodeKey
            .Tag = Page
            .ImageKey = ImageKey
            .SelectedImageKey = ImageKey
        End With
    End Function

    Private Function NewTreeNode(NodeKey As String, NodeText As String, Page As Control) As TreeNode
        NewTreeNode = New TreeNode(NodeText)
        With NewTreeNode
            .Name = NodeKey
            .Tag = Page
        End With
    End Function

    ''' <summary>
    ''' Builds a parent node with its child nodes already attached.
    ''' </summary>
    Private Function NewTreeNodeWithChildren(NodeKey As String, NodeText As String, Page As Control, Children As TreeNode(), ImageKey As String) As TreeNode
        NewTreeNodeWithChildren = New TreeNode(NodeText, Children)
        With NewTreeNodeWithChildren
            .Name = NodeKey
            .Tag = Page
            .ImageKey = ImageKey
            .SelectedImageKey = ImageKey
        End With
    End Function

    ''' <summary>
    ''' Detaches the container from its parent first, disposes every page, and disposes the
    ''' container last. The fields are then set to Nothing so that the Is Nothing checks elsewhere
    ''' skip them and the WithEvents handlers are released.
    ''' </summary>
    Friend Sub CloseProductForms() Implements ILorroTix.CloseProductForms
        If Not (MediMinder2Pages Is Nothing) Then MediMinder2Pages.Parent = Nothing
        If Not (MediMinder2ClientPhoneServer Is Nothing) Then MediMinder2ClientPhoneServer.Dispose()
        If Not (MediMinder2Report Is Nothing) Then MediMinder2Report.Dispose()
        If Not (MediMinder2Cellular Is Nothing) Then MediMinder2Cellular.Dispose()
        If Not (MediMinder2Preferences Is Nothing) Then MediMinder2Preferences.Dispose()
        If Not (MediMinder2RadioDevices Is Nothing) Then MediMinder2RadioDevices.Dispose()
        If Not (MediMinder2DoorbellTunes Is Nothing) Then MediMinder2DoorbellTunes.Dispose()
        If Not (MediMinder2IO Is Nothing) Then MediMinder2IO.Dispose()
        If Not (MediMinder2System Is Nothing) Then MediMinder2System.Dispose()
        If Not (MediMinder2Timers Is Nothing) Then MediMinder2Timers.Dispose()
        If Not (MediMinder2DaylightSaving Is Nothing) Then MediMinder2DaylightSaving.Dispose()
        If Not (MediMinder2Time Is Nothing) Then MediMinder2Time.Dispose()
        If Not (MediMinder2EventsHistory Is Nothing) Then MediMinder2EventsHistory.Dispose()
        If Not (MediMinder2Pages Is Nothing) Then MediMinder2Pages.Dispose()


        MediMinder2ClientPhoneServer = Nothing
        MediMinder2Report = Nothing
        MediMinder2Cellular = Nothing
        MediMinder2Preferences = Nothing
        MediMinder2RadioDevices = Nothing
        MediMinder2DoorbellTunes = Nothing
        MediMinder2IO = Nothing
        MediMinder2System = Nothing
        MediMinder2Timers = Nothing
        MediMinder2DaylightSaving = Nothing
        MediMinder2Time = Nothing
        MediMinder2EventsHistory = Nothing
        MediMinder2Pages = Nothing
    End Sub

    ''' <summary>
    ''' Saves before raising the close event, so edits in the open pages reach the stored variables
    ''' before any listener acts on the close.
    ''' </summary>
    Friend Sub CloseProductPages() Handles MediMinder2Pages.RequestCloseProductDetails
        'Save any changed data
        UpdateDatabaseFromPages()
        RaiseEvent RequestCloseProductPages()
    End Sub

    ''' <summary>
    ''' Passes the container's hang-up request on unchanged as this object's RequestHangUp event.
    ''' </summary>
    Friend Sub HangUp() Handles MediMinder2Pages.RequestHangup
        RaiseEvent RequestHangUp()
    End Sub

    ''' <summary>
    ''' Accepts only the two MediMinder2 model IDs. If the customer has no model yet (0), it takes
    ''' the connected unit's ID first, so the check below then succeeds. For example, with a
    ''' customer on the Guardian2 model and a unit reporting the plain MediMinder2 ID, the result is
    ''' Unknown.
    ''' </summary>
    Friend Function MatchProductID(intProductID As Integer) As LorroTix.ProductModels Implements ILorroTix.MatchProductID
        Select Case intProductID
            Case LorroTix.ProductModels.ZensavioMediMinder2, LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID
                'Confirm that connected unit is same version as database
                If Globals.cCustomer.ProductModel = 0 Then Globals.cCustomer.ProductModel = intProductID
                If intProductID = Globals.cCustomer.ProductModel Then
                    MatchProductID = intProductID
                Else
                    MatchProductID = LorroTix.ProductModels.Unknown
                End If
            Case Else
                MatchProductID = LorroTix.ProductModels.Unknown
        End Select
    End Function

    Friend Function DeleteProductDetails(CustomerProductDetails As clsCustomer) As Boolean Implements ILorroTix.DeleteProductDetails
        Dim SQLList As New List(Of String)
        DeleteProductDetailsSQLStatements(CustomerProductDetails, SQLList, False)
        ' Returns whatever ExecuteSQLStatements reports for the whole batch.
        DeleteProductDetails = clsDatabase.ExecuteSQLStatements(SQLList)
    End Function

    ''' <summary>
    ''' Adds to the caller's list rather than running anything, so callers can batch these deletes
    ''' with other statements. It adds four statements, or three when DefaultOptionsOnly is True,
    ''' which keeps the radio device rows.
    ''' </summary>
    Friend Sub DeleteProductDetailsSQLStatements(CustomerProductDetails As clsCustomer, SQLList As List(Of String), DefaultOptionsOnly As Boolean)
        With CustomerProductDetails
            Dim strCustomerID As String = .CustomerID.ToString
            SQLList.Add("DELETE from tblMediMinder2 WHERE CustomerID = " & strCustomerID)
            If Not DefaultOptionsOnly Then SQLList.Add("DELETE from tblMediMinder2Radio WHERE CustomerID = " & strCustomerID)
            SQLList.Add("DELETE from tblMediMinder2EventHistory WHERE CustomerID = " & strCustomerID)
            SQLList.Add("DELETE from tblMediMinder2XMLEventHistory WHERE CustomerID = " & strCustomerID)
        End With
    End Sub

    ''' <summary>
    ''' The security button update runs after the batch whatever its result, and it does not change
    ''' the returned value.
    ''' </summary>
    Friend Function AddProductDetails(CustomerProductDetails As clsCustomer) As Boolean Implements ILorroTix.AddProductDetails
        Dim SQLList As New List(Of String)
        AddProductDetailsSQLStatements(CustomerProductDetails, SQLList, False)
        AddProductDetails = clsDatabase.ExecuteSQLStatements(SQLList)
        SetSecurityButtonsFunction(CustomerProductDetails)
    End Function

    ''' <summary>
    ''' The security unit's button list has no Help (5), the column default; as in clsMediMinder,
    ''' it starts on Panic.
    ''' </summary>
    Private Sub SetSecurityButtonsFunction(CustomerProductDetails As clsCustomer)
        ' Only security models are updated, and only after their row has been added. Other models
        ' keep the column's default.
        If IsSecurity(CustomerProductDetails.ProductModel) Then clsDatabase.ExecuteSQLUpdateStatement("UPDATE tblMediMinder2 SET PreferencesUnitButtonsFunction = ? WHERE CustomerID = ?", SecurityPendantOptions.Panic, CustomerProductDetails.CustomerID)
    End Sub

#End Region

End Class
