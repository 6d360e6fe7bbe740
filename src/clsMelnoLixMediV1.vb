Imports System.Data.OleDb

''' <summary>
''' Implements ILorroTix for this model. Friend members do the work and private wrappers forward
''' the interface calls to them. Several members read the global cCustomer instead of the customer
''' object passed in, so both must refer to the same customer during a transfer.
''' </summary>
Class clsMelnoLixMediV1
    Implements ILorroTix

    '##########################################################################################################################################################
    '
    '   V0.1
    '   clsMelnoLixMediV1
    '   Date : 24 January 2005
    '
    '   The MelnoLix Medi V1 Class which contains the special functions of the product.
    '
    '##########################################################################################################################################################

    'Event to request close of the pages in the main form
    Public Event RequestCloseProductPages() Implements ILorroTix.RequestCloseProductPages

    'Event to request hang up of the phone
    Private Event RequestHangUp() Implements ILorroTix.RequestHangup

    'Event to get main form to change to the state where the phone number can be dialled
    Public Event RequestUpDownload(ByVal CommsFunction As clsCustomer.ZenritroCommsFunctions) Implements ILorroTix.RequestUpDownload

#Region " Constants "

    'The highest version number of the product
    Private Const LATEST_VERSION As Integer = 14

    'The Major and Minor version numbers of the product
    Private Const DATABASE_VERSION_MSB As Integer = 2
    ''' <summary>
    ''' These are returned through DatabaseVersionMSB and DatabaseVersionLSB as major 2, minor 0.
    ''' </summary>
    Private Const DATABASE_VERSION_LSB As Integer = 0

#End Region

#Region " Memory Parameters "

    'The table in the database where the MelnoLixMedi Product details are stored 
    Private Const ProductTable = "tblMelnoLixMedi"

    'The highest address in the EEPROM of the Smart Link
    Private Const EEPROM_END_ADDRESS_V1 As Integer = 329
    ''' <summary>
    ''' This is twenty more than the V1 end address. Each of the four phone numbers grows from 10 to
    ''' 15 bytes, so from the client account number onward the V13 layout is the V1 layout moved up
    ''' by 20: 41 becomes 61, 48 becomes 68, 208 becomes 228 and 329 becomes 349.
    ''' </summary>
    Private Const EEPROM_END_ADDRESS_V13 As Integer = 349

    'The maximum size the data part of the packet can be
    Private Const MAX_PACKET_DATA_LENGTH As Integer = 124

#End Region

#Region " Product Parameters "

    'Set when an upload from the product has been completed
    Private blnUploadCompleted As Boolean

    Friend ReadOnly Property VerifyClientCode() As Boolean Implements ILorroTix.VerifyClientCode
        Get
            ' This model always asks for the client code to be verified.
            Return True
        End Get
    End Property

    Friend ReadOnly Property ClientAccountNumber() As String Implements ILorroTix.ClientAccountNumber
        Get
            ' Reads the stored account number for the global cCustomer from tblMelnoLixMedi.
            Return LorroTix.getClientAccountNumber(cCustomer.CustomerID, ProductTable, "PrefClientAccountNumber")
        End Get
    End Property

    Friend ReadOnly Property MaximumPacketDataLength() As Integer Implements ILorroTix.MaximumPacketDataLength
        Get
            ' The data part of a packet holds at most 124 bytes.
            Return MAX_PACKET_DATA_LENGTH
        End Get
    End Property

    'The size of the panel's data
    Private ReadOnly Property PanelDataSize() As Integer
        Get
            ' The value is the last EEPROM address, not a byte count. The encoders size PanelData
            ' as 0 To PanelDataSize, so a version 1.2 product gets a 330-byte array and a version
            ' 1.3 or later product a 350-byte array. The version is read from the global
            ' cCustomer, not from any customer object passed to the caller.
            If cCustomer.Version < 13 Then
                'This is the first version which did not store the whole of the EEPROM of the product
                Return EEPROM_END_ADDRESS_V1

            Else
                'This is the new size
                Return EEPROM_END_ADDRESS_V13

            End If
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
        Set(ByVal value As Boolean)
            blnUploadCompleted = value
        End Set
    End Property

    ''' <summary>
    ''' Only UDLCommsFunctionList is answered. Any other type gets DefaultValue back unchanged, and
    ''' the list itself is Nothing before CreateUDLCommsFunctionList has run.
    ''' </summary>
    Public Function getValue(ByVal ValueType As ILorroTix.ValueTypes, ByVal DefaultValue As Object) As Object Implements ILorroTix.getValue

        Select Case ValueType

            Case ILorroTix.ValueTypes.UDLCommsFunctionList
                Return UDLCommsFunctionList

            Case Else
                Return DefaultValue

        End Select

    End Function

#End Region

#Region " Comms Function List "

    ''' <summary>
    ''' Nothing until CreateUDLCommsFunctionList first runs, and replaced on each later call.
    ''' </summary>
    Private UDLCommsFunctionList As List(Of UDLCommsFunction)

#End Region

#Region " Product Pages "

    Private WithEvents MedicalAlarmPages As pageProductDetails3
    Private MedicalAlarmMainOptions As pageMelnoLixMediV1Main
    Private MedicalAlarmRadioDevices As pageMelnoLixMediV1RadioDevices
    Private MedicalAlarmDoorbellTunes As pageMelnoLixMediV1DoorbellTunes
    Private WithEvents MedicalAlarmSmartHouseControl As pageSmartHouseControl

    'Current Page
    Private strCurrentPage As String

    'SmartHouse Control Request settings
    Private bytSmartHouseControlOutput As Byte
    ''' <summary>
    ''' These keep the last SmartHouse request until the next one overwrites them.
    ''' </summary>
    Private bytSmartHouseControlOption As Byte
    Private bytSmartHouseControlTime As Byte

#End Region

#Region " Product Options Constants "

    ''' <summary>
    ''' Values 0 to 105 are passed to CheckData.CheckByte, CheckString and CheckBoolean, and
    ''' NumberOfItems is the count handed to CheckData.ResetItemsChanged. The decoders add (i - 1)
    ''' to the first member of each radio group, so each group of eight must stay consecutive and in
    ''' device order. A new option goes before NumberOfItems, which must then be raised to stay one
    ''' past the last value.
    ''' </summary>
    Public Enum ProductOption
        DoorbellTempo1 = 0
        DoorbellTempo2 = 1
        DoorbellTempo3 = 2
        DoorbellTune1 = 3
        DoorbellTune2 = 4
        DoorbellTune3 = 5
        Input1 = 6
        Input2 = 7
        Input3 = 8
        Input4 = 9
        Output1 = 10
        Output2 = 11
        Output3 = 12
        PhoneNumber1 = 13
        PhoneNumber2 = 14
        PhoneNumber3 = 15
        PhoneNumber4 = 16
        PrefClientAccountNumber = 17
        PrefExitTime = 18
        PrefPreAlarmTime = 19
        PrefSupervision = 20
        PrefOverDueTimer = 21
        PrefInactivityTimer = 22
        PrefAnswerCall = 23
        PrefRingsDetected = 24
        PrefCountry = 25
        PrefPhoneOption = 26
        PrefUpDownload = 27
        PrefCancelButton = 28
        PrefLockout = 29
        PrefQuiet = 30
        PrefPABXTones = 31
        PrefInactivityRestore = 32
        PrefCallbackC1 = 33
        PrefCallbackC2 = 34
        PrefCallbackC3 = 35
        PrefCallbackC4 = 36
        PrefCallbackC5 = 37
        PrefCallbackC6 = 38
        PrefCallbackC7 = 39
        PrefCallbackC8 = 40
        ReportMainHelp = 41
        ReportCallSend = 42
        ReportNextTestCallTime = 43
        ReportTestCallTime = 44
        ReportMainsFail = 45
        ReportLowBattery = 46
        ReportRestores = 47
        ReportOpenClose = 48
        ReportLowBatteryDaily = 49
        SystemVoiceMessageStartTime = 50
        SystemVoiceMessageFrequency = 51
        SystemLightBrightness = 52
        SystemEnableListen = 53
        SystemMicrophoneSensitivity = 54
        SystemSpeakerVolume = 55
        SystemLineBalanceAttenuation = 56
        SystemLineToneOutputLevel = 57
        RadioKey1IDCode = 58
        RadioKey2IDCode = 59
        RadioKey3IDCode = 60
        RadioKey4IDCode = 61
        RadioKey5IDCode = 62
        RadioKey6IDCode = 63
        RadioKey7IDCode = 64
        RadioKey8IDCode = 65
        RadioKey1Option = 66
        RadioKey2Option = 67
        RadioKey3Option = 68
        RadioKey4Option = 69
        RadioKey5Option = 70
        RadioKey6Option = 71
        RadioKey7Option = 72
        RadioKey8Option = 73
        RadioKey1Type = 74
        RadioKey2Type = 75
        RadioKey3Type = 76
        RadioKey4Type = 77
        RadioKey5Type = 78
        RadioKey6Type = 79
        RadioKey7Type = 80
        RadioKey8Type = 81
        RadioDetector1IDCode = 82
        RadioDetector2IDCode = 83
        RadioDetector3IDCode = 84
        RadioDetector4IDCode = 85
        RadioDetector5IDCode = 86
        RadioDetector6IDCode = 87
        RadioDetector7IDCode = 88
        RadioDetector8IDCode = 89
        RadioDetector1Option = 90
        RadioDetector2Option = 91
        RadioDetector3Option = 92
        RadioDetector4Option = 93
        RadioDetector5Option = 94
        RadioDetector6Option = 95
        RadioDetector7Option = 96
        RadioDetector8Option = 97
        RadioDetector1Type = 98
        RadioDetector2Type = 99
        RadioDetector3Type = 100
        RadioDetector4Type = 101
        RadioDetector5Type = 102
        RadioDetector6Type = 103
        RadioDetector7Type = 104
        RadioDetector8Type = 105

        ''' <summary>
        ''' 106 equals the count of the options numbered 0 to 105.
        ''' </summary>
        NumberOfItems = 106
    End Enum

    Public Enum MelnoLixMediPage
        Main = 0
        RadioDevices = 1
        DoorbellTunes = 2
    End Enum

#End Region

#Region " Address Blocks "

    Friend Function getAddressBlocks(ByVal CustomerProductDetails As clsCustomer, ByVal CommsFunction As UDLCommsFunction) As List(Of AddressRange)
        '##########################################################################################################################################################
        '   
        '   V0.4
        '   getAddressBlocks() returns a list of address ranges 
        '   Customer : An object containing the product's data about the connection
        '
        '   Dimensions: List of AddressRanges containing the address ranges of the blocks to be returned or written to
        '
        '   Initial Date: 24/01/05
        '
        '##########################################################################################################################################################

        Dim AddressRangeList As New List(Of AddressRange)


        Select Case CommsFunction.DataType

            Case LorroTix.ProductDataTypes.ProgramOptionsData

                ' The split at version 13 must match PanelDataSize, EncodeProgramData and
                ' DecodeData, which all switch layout on the same test. Version is held in tenths,
                ' so 13 is version 1.3.
                If CustomerProductDetails.Version >= 13 Then
                    AddressRangeList.Add(New AddressRange(1, 131))
                    ' The two blocks must cover every offset that EncodeProgramDataV13 writes and
                    ' DecodeProgramDataV13 reads. Addresses 1 to 131 hold the phone numbers, the
                    ' account number and the radio devices; the last detector option sits at 124 +
                    ' 7 = 131. Addresses 228 to 349 hold the options and the three doorbell
                    ' records. Bytes 132 to 227 are neither sent nor received, so a field placed
                    ' in that gap would never reach the device. The end address comes from
                    ' PanelDataSize, which reads the global cCustomer version rather than
                    ' CustomerProductDetails, so both must hold the same version for the end to
                    ' match this layout.
                    AddressRangeList.Add(New AddressRange(228, PanelDataSize))
                Else
                    AddressRangeList.Add(New AddressRange(1, 111))
                    ' The version 1.0 to 1.2 layout uses the same blocks 20 bytes lower. Addresses
                    ' 1 to 111 end at the last detector option (104 + 7 = 111), and 208 to 329
                    ' hold the options and doorbell records. Bytes 112 to 207 are never
                    ' transferred.
                    AddressRangeList.Add(New AddressRange(208, PanelDataSize))
                End If

            Case LorroTix.ProductDataTypes.SmartHouseControlCommand

                ' Three addresses, 0 to 2, one for each byte that EncodeSmartHouseData returns, in
                ' the same order: output, option, time.
                AddressRangeList.Add(New AddressRange(0, 2))

        End Select

        Return AddressRangeList

    End Function

    Private Function getAddressBlocks1(ByVal CustomerProductDetails As clsCustomer, ByVal CommsFunction As UDLCommsFunction) As List(Of AddressRange) Implements ILorroTix.getAddressBlocks
        Return Me.getAddressBlocks(CustomerProductDetails, CommsFunction)
    End Function

#End Region

#Region " Product Details Forms "

    ''' <summary>
    ''' NumberOfItems is passed as the count, so every option from 0 to 105 is cleared.
    ''' </summary>
    Friend Sub ResetProductOptionsChanged()

        CheckData.ResetItemsChanged(ProductOption.NumberOfItems)

    End Sub

    Private Sub ResetProductOptionsChanged1() Implements ILorroTix.ResetProductOptionsChanged
        Call Me.ResetProductOptionsChanged()
    End Sub

    ''' <summary>
    ''' The page key recorded here is restored when the pages are rebuilt with
    ''' PagesToShow.CurrentPage.
    ''' </summary>
    Private Sub SetCurrentPage(ByVal SelectedPage As String) Handles MedicalAlarmPages.SelectedPageChanged
        ' Set current page when selcted page changes

        Me.strCurrentPage = SelectedPage

    End Sub


    ''' <summary>
    ''' Each of the three option pages writes its own data. A page not yet built is skipped. The
    ''' SmartHouse page is not saved here.
    ''' </summary>
    Friend Sub UpdateDatabaseFromPages()
        '##########################################################################################################################################################
        '   
        '   UpdateDatabaseFromPages updates the database with the data on the forms.  Each page has to be saved
        '
        '   Initial Date: 30/01/05
        '
        '##########################################################################################################################################################

        If MedicalAlarmMainOptions IsNot Nothing Then MedicalAlarmMainOptions.SaveFormData()
        If MedicalAlarmRadioDevices IsNot Nothing Then MedicalAlarmRadioDevices.SaveFormData()
        If MedicalAlarmDoorbellTunes IsNot Nothing Then MedicalAlarmDoorbellTunes.SaveFormData()

    End Sub

    Private Sub UpdateDatabaseFromPages1() Implements ILorroTix.UpdateDatabaseFromPages
        Call Me.UpdateDatabaseFromPages()
    End Sub

    ''' <summary>
    ''' Pages that have not been built are skipped. Each built page reloads its own fields from the
    ''' database.
    ''' </summary>
    Friend Sub RefreshFormData()
        '##########################################################################################################################################################
        '   
        '   RefreshFormData refreshes the form from a database
        '
        '   Initial Date: 26/01/05
        '
        '############################################################################################################################################################

        If MedicalAlarmMainOptions IsNot Nothing Then MedicalAlarmMainOptions.RefreshFormData()
        If MedicalAlarmRadioDevices IsNot Nothing Then MedicalAlarmRadioDevices.RefreshFormData()
        If MedicalAlarmDoorbellTunes IsNot Nothing Then MedicalAlarmDoorbellTunes.RefreshFormData()

    End Sub

    Private Sub RefreshFormData1() Implements ILorroTix.RefreshFormData
        Call Me.RefreshFormData()
    End Sub


    Friend Function getProductDetailsDisplay(ByVal DataForm As LorroTix.PagesToShow) As Control
        '##########################################################################################################################################################
        '
        '   V0.1
        '   getProductDetailsDisplay() gets the form containing the product details for the product
        '   Modification History:
        '
        '   01.00   04/09/07    Commented code
        '
        '##########################################################################################################################################################

        If MedicalAlarmPages IsNot Nothing Then CloseProductForms()

        ' The earlier set of pages was disposed just above, because setNodes replaces every page
        ' field and the container.
        MedicalAlarmPages = New pageProductDetails3
        MedicalAlarmPages.ShowDefaultButton = True

        MedicalAlarmPages.LogoImage = My.Resources.MelnoLixLogo40H
        MedicalAlarmPages.ProductImage = My.Resources.MelnoLixMediCall40H

        setNodes(MedicalAlarmPages)

        MedicalAlarmPages.lblProductName.Text = LorroTix.ProductTypeText(cCustomer.ProductModel)
        ' The version is held in tenths: 13 shows as "Version 1.3" and 14 as "Version 1.4".
        MedicalAlarmPages.lblProductVersion.Text = "Version " & CSng(cCustomer.Version / 10).ToString("F1")
        ' The hang-up button is shown only while the customer is connected.
        MedicalAlarmPages.ShowHangUpButton = cCustomer.Connected

        Select Case DataForm

            Case LorroTix.PagesToShow.FirstPage
                ' "Options" must match the Name that setNodes gives the first subnode.
                MedicalAlarmPages.SelectedPage = "Options"

            Case LorroTix.PagesToShow.CurrentPage
                ' strCurrentPage holds whatever SetCurrentPage last recorded. It stays Nothing
                ' until the first SelectedPageChanged event.
                MedicalAlarmPages.SelectedPage = strCurrentPage

        End Select

        Return MedicalAlarmPages

    End Function

    Private Function LorroTix_getProductDetailsDisplay(ByVal _DataForm As LorroTix.PagesToShow) As System.Windows.Forms.Control Implements ILorroTix.getProductDetailsDisplay
        Return Me.getProductDetailsDisplay(_DataForm)
    End Function

    Private Sub setNodes(ByVal ProductForm As pageProductDetails3)
        '##########################################################################################################################################################
        '   setNodes() sets the tree nodes
        '
        '   Dimensions: Pass by value:
        '               ProductForm :                   Form in which the activated Page is contained
        '
        '   Initial Date : 24/01/05
        '   Modfication History:
        '
        '   01.00   04/09/07       Commented code
        '
        '##########################################################################################################################################################

        MedicalAlarmMainOptions = New pageMelnoLixMediV1Main
        MedicalAlarmRadioDevices = New pageMelnoLixMediV1RadioDevices
        MedicalAlarmDoorbellTunes = New pageMelnoLixMediV1DoorbellTunes
        MedicalAlarmSmartHouseControl = New pageSmartHouseControl

        ' The keys added here must match the ImageKey values passed to the nodes below, or the
        ' nodes show no icon.
        Dim ImageList As New ImageList
        ImageList.ColorDepth = ColorDepth.Depth32Bit
        ImageList.ImageSize = New Size(16, 16)
        ImageList.Images.Add("Options", My.Resources.Options16)
        ImageList.Images.Add("ProductOptions", My.Resources.ProgramIcon)
        ImageList.Images.Add("Transmit", My.Resources.Transmit16)
        ImageList.Images.Add("Note", My.Resources.NoteB16)
        ImageList.Images.Add("SmartHouse", My.Resources.House16)
        ProductForm.TreeImageList = ImageList

        Dim Subnodes As New List(Of TreeNode)
        Dim ProductNodes As New List(Of TreeNode)

        Subnodes.Clear()
        ProductNodes.Clear()

        ' The node Name values are the page keys used for SelectedPage and are returned through
        ' SelectedPageChanged.
        Subnodes.Add(NewTreeNode("Options", "Options", MedicalAlarmMainOptions, "Options"))
        Subnodes.Add(NewTreeNode("RadioDevices", "Radio Devices", MedicalAlarmRadioDevices, "Transmit"))
        Subnodes.Add(NewTreeNode("DoorbellTunes", "Doorbell Tunes", MedicalAlarmDoorbellTunes, "Note"))
        ' The Product Options node carries no page of its own; its Tag is Nothing and it only
        ' groups the three subnodes.
        ProductNodes.Add(NewTreeNodeWithChildren("ProductOptions", "Product Options", Nothing, Subnodes.ToArray(), "ProductOptions"))
        ProductNodes.Add(NewTreeNode("SmartHouseControl", "SmartHouse Control", MedicalAlarmSmartHouseControl, "SmartHouse"))
        ProductForm.TreeNodes = ProductNodes.ToArray()

    End Sub

    Private Function NewTreeNode(ByVal NodeKey As String, ByVal NodeText As String, ByVal Page As Control, ByVal ImageKey As String) As TreeNode


        Dim Node As New TreeNode()

        Node.Name = NodeKey
        Node.Text = NodeText
        Node.Tag = Page
        Node.ImageKey = ImageKey
        Node.SelectedImageKey = ImageKey

        Return Node

    End Function

    Private Function NewTreeNodeWithChildren(ByVal NodeKey As String, ByVal NodeText As String, ByVal Page As Control, ByVal Children As TreeNode(), ByVal ImageKey As String) As TreeNode

        ' This constructor sets the text and the children, so only Name, Tag and the image keys
        ' are set below.
        Dim Node As New TreeNode(NodeText, Children)

        Node.Name = NodeKey
        Node.Tag = Page
        Node.ImageKey = ImageKey
        Node.SelectedImageKey = ImageKey

        Return Node

    End Function


    ''' <summary>
    ''' Detaches the container first, disposes the pages before the container that holds them, then
    ''' clears every field. The Nothing checks in UpdateDatabaseFromPages, RefreshFormData and
    ''' getProductDetailsDisplay therefore skip them. A second call only runs the checks.
    ''' </summary>
    Friend Sub CloseProductForms()

        'If the form is not to be displayed as an MDI form, the paren form has to be removed with the owner being the main form
        If MedicalAlarmPages IsNot Nothing Then MedicalAlarmPages.Parent = Nothing

        ' The pages are disposed before MedicalAlarmPages, which holds them.
        If MedicalAlarmMainOptions IsNot Nothing Then MedicalAlarmMainOptions.Dispose()
        If MedicalAlarmRadioDevices IsNot Nothing Then MedicalAlarmRadioDevices.Dispose()
        If MedicalAlarmDoorbellTunes IsNot Nothing Then MedicalAlarmDoorbellTunes.Dispose()
        If MedicalAlarmSmartHouseControl IsNot Nothing Then MedicalAlarmSmartHouseControl.Dispose()
        If MedicalAlarmPages IsNot Nothing Then MedicalAlarmPages.Dispose()


        ' The fields are cleared so later calls see that no pages exist.
        MedicalAlarmMainOptions = Nothing
        MedicalAlarmRadioDevices = Nothing
        MedicalAlarmDoorbellTunes = Nothing
        MedicalAlarmSmartHouseControl = Nothing
        MedicalAlarmPages = Nothing

    End Sub

    Private Sub LorroTix_CloseProductForms() Implements ILorroTix.CloseProductForms
        Call Me.CloseProductForms()
    End Sub

    Friend Sub CloseProductPages() Handles MedicalAlarmPages.RequestCloseProductDetails

        ' The pages are saved before the close request is raised, so the data is in the database
        ' before any handler closes them.
        Call UpdateDatabaseFromPages()
        RaiseEvent RequestCloseProductPages()

    End Sub

    Friend Sub HangUp() Handles MedicalAlarmPages.RequestHangup

        ' invoke the hangup event
        RaiseEvent RequestHangUp()

    End Sub

#End Region

#Region " Identify Product "

    Friend Function MatchProductID(ByVal intProductID As Integer) As LorroTix.ProductModels
        '##########################################################################################################################################################
        '   MatchProductID matches the Product ID to the product--------------------------------------------------------------------------------------------------
        '
        '   Takes the product model in cCustomer and the Product ID number passed by
        '   the clsDevice class and, if they are valid, matches them to a
        '   product, returning the Product Model number or a value of Unknown if there
        '   is no match
        '
        '   Initial Date: 24/10/02
        '   Modification History:
        '
        '   03.02    19/09/03     Issue 31: Corrected the newly logged on check
        '
        '##########################################################################################################################################################

        Const ValidProductIDs As Integer = 32 'V10.0 and later;  33: V2A, V3, V3A

        Select Case intProductID

            ' Product IDs 32, 33 and 34 are accepted.
            Case ValidProductIDs To ValidProductIDs + 2

                ' 0 means no model has been assigned yet, so the first accepted ID is adopted as
                ' the model. After that, an in-range ID that differs from the stored model is not
                ' matched. For example, with 33 stored, a reported 34 returns Unknown.
                If cCustomer.ProductModel = 0 Then
                    'A newly Logged on product, assign the product code to the cCustomer variable
                    cCustomer.ProductModel = intProductID
                End If

                If cCustomer.ProductModel = intProductID Then

                    Return cCustomer.ProductModel


                End If

        End Select

        ' Unknown is returned for any ID outside 32 to 34, or for one that does not match the
        ' stored model.
        Return LorroTix.ProductModels.Unknown

    End Function


    Private Function MatchProductID1(ByVal ProductID As Integer) As LorroTix.ProductModels Implements ILorroTix.MatchProductID
        Return Me.MatchProductID(ProductID)
    End Function

#End Region

#Region " Product Database Functions "

    ''' <summary>
    ''' Removes every row for this CustomerID.
    ''' </summary>
    Friend Function DeleteProductDetails(ByVal CustomerProductDetails As clsCustomer) As Boolean
        '##########################################################################################################################################################
        '   
        '   V0.1
        '   DeleteProductDetails() deletes the product details for the product by the
        '                             CustomerID call datas
        '   Customer : An object containing the product's data about the connection (not used)
        '
        '   Initial Date: 24/01/05
        '
        '##########################################################################################################################################################

        Return clsDatabase.ExecuteSQLStatement("DELETE from tblMelnoLixMedi WHERE CustomerID = " & CustomerProductDetails.CustomerID.ToString)

    End Function

    Private Function LorroTix_DeleteProductDetails(ByVal _CustomerProductDetails As clsCustomer) As Boolean Implements ILorroTix.DeleteProductDetails
        Return Me.DeleteProductDetails(_CustomerProductDetails)
    End Function

    Friend Function AddProductDetails(ByVal CustomerProductDetails As clsCustomer) As Boolean
        '##########################################################################################################################################################
        '   AddProductDetails() adds the product details for the product---------------------------------------------------------------------------------------------
        '
        '   Customer : An object containing the product's data about the connection (not used),
        '              gets the new customer ID number
        '
        '   Initial Date: 24/01/05
        '   Modification History:
        '
        '   03.01    16/12/06       Issue 3: Configured to add new information when adding a
        '                                    new customer
        '
        '###########################################################################################################################################################

        Dim SQLList As New List(Of String)

        AddProductDetailsSQLStatements(CustomerProductDetails, SQLList)

        Return clsDatabase.ExecuteSQLStatements(SQLList)

    End Function

    Private Function LorroTix_AddProductDetails(ByVal _CustomerProductDetails As clsCustomer) As Boolean Implements ILorroTix.AddProductDetails
        Return Me.AddProductDetails(_CustomerProductDetails)
    End Function

    Private Sub AddProductDetailsSQLStatements(ByVal CustomerProductDetails As clsCustomer, ByVal SQLList As List(Of String))

        ' CustomerID is numeric and is placed unquoted in the statements below.
        Dim strCustomerID As String = CustomerProductDetails.CustomerID.ToString

        'Issue 198
        'Add the defaults to the fields in the tblMelnoLixMedi which change depending on the DTMF code
        '   If the client account number is used:
        '       Default PrefClientAccountNumber should be 000000000000

        If CustomerProductDetails.ProductModel = LorroTix.ProductModels.MelnoLixBritishDTMF Then
            ' MelnoLixBritishDTMF starts with a twelve-zero client account number. Every other
            ' model inserts CustomerID only.
            SQLList.Add("INSERT INTO tblMelnoLixMedi (CustomerID, PrefClientAccountNumber) VALUES (" & strCustomerID & ", '000000000000')")
        Else
            SQLList.Add("INSERT INTO tblMelnoLixMedi (CustomerID) VALUES (" & strCustomerID & ")")
        End If

    End Sub

    Public Function ImportOldDatabaseRecords(ByVal DatabaseImport As clsDatabaseImport) As Boolean Implements ILorroTix.ImportOldDatabaseRecords
        '##########################################################################################################################################################
        '   ImportOldDatabaseRecords iports the product related records from V2.5 into the current database
        '
        '   Takes the supplied query results and adds them to the new database
        '
        '   Dimensions: ClientAccountQueryResults(HighestRayID,ColID) As Object containing the Old Client Account Details
        '               ClientAccountID As Integer containing the ID number of the product record in the ClientAccounts table
        '
        '   Initial Date: 13/03/03
        '
        '############################################################################################################################################################

        Dim SQLList As New List(Of String)

        ' A default row for the new customer is inserted before the copied row statements run. The
        ' result of this first batch is not checked; only the result of the copy is returned.
        AddProductDetailsSQLStatements(DatabaseImport.NewCustomerProductDetails, SQLList)

        DatabaseImport.OpenConnections()
        DatabaseImport.ExecuteSQLStatements(SQLList)

        ' The list is cleared so the insert is not run a second time with the copy statements.
        SQLList.Clear()

        DatabaseImport.CopyTableRow(SQLList, ProductTable)

        Dim Result As Boolean = DatabaseImport.ExecuteSQLStatements(SQLList)
        ' The connections are closed before the result is returned, whether or not the copy
        ' succeeded.
        DatabaseImport.CloseConnections()
        Return Result

    End Function

#End Region

#Region " Comms Functions "

    ''' <summary>
    ''' Replaces the list on every call. A function not handled below leaves it empty. getValue
    ''' hands this list out, and it is Nothing until the first call.
    ''' </summary>
    Public Sub CreateUDLCommsFunctionList(ByVal UpDownloadFunction As clsCustomer.ZenritroCommsFunctions)

        Me.UDLCommsFunctionList = New List(Of UDLCommsFunction)

        Select Case UpDownloadFunction

            Case clsCustomer.ZenritroCommsFunctions.ReceiveDataFromProduct

                ' ProgramOptionsData is what getAddressBlocks maps to the two EEPROM blocks for
                ' the product's version.
                Me.UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEepromData, _
                                                                 LorroTix.ProductDataTypes.ProgramOptionsData))


            Case clsCustomer.ZenritroCommsFunctions.SendDataToProduct

                Me.UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.EepromData, _
                                                                    LorroTix.ProductDataTypes.ProgramOptionsData))

            Case clsCustomer.ZenritroCommsFunctions.RemoteControl

                ' SmartHouseControlCommand maps to addresses 0 to 2 and is encoded from the three
                ' bytes stored by RequestSmartHouseControl.
                Me.UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SmartHouseControl, _
                                                                 LorroTix.ProductDataTypes.SmartHouseControlCommand))

            Case clsCustomer.ZenritroCommsFunctions.HangUp

                ' NoDataType gets no address range from getAddressBlocks, and EncodeProductData
                ' returns Nothing for it.
                Me.UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.HangUp, _
                                                                 LorroTix.ProductDataTypes.NoDataType, _
                                                                 100))

        End Select

    End Sub

    Private Sub RequestNewZenritroCommsFunction(ByVal sender As Object, ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions) Handles MedicalAlarmPages.RequestUpDownLoad

        ' A download without an upload first goes ahead only after the user confirms. Cancel
        ' leaves before any connection setting changes. blnUploadCompleted is set from outside
        ' through UploadCompleted.
        If UDLFunction = clsCustomer.ZenritroCommsFunctions.SendDataToProduct Then
            If Not Me.blnUploadCompleted Then
                If MessageBox.Show("It is recommended that an Upload is performed first. Do you want to continue performing a Download?", _
                                   "Perform upload....", _
                                   MessageBoxButtons.OKCancel, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button1) <> DialogResult.OK Then Exit Sub

            End If

        End If
        cCustomer.DirectConnect = False  'This is not executed for a data pipe
        cCustomer.DialScheme = clsCustomer.DialSchemes.FaxDefeat  'This ensures an invalid tone (single ring) enables remote upload function
        ' No callback is requested, so the call made by the tool carries the session.
        cCustomer.CallBack = clsCustomer.CallBackTypes.None
        ' The list is built before the event is raised, because only CommsFunctionList is passed
        ' on and the steps are read back through getValue.
        Me.CreateUDLCommsFunctionList(UDLFunction)
        RaiseEvent RequestUpDownload(clsCustomer.ZenritroCommsFunctions.CommsFunctionList)

    End Sub


    Private Sub RequestSmartHouseControl( _
                ByVal sender As Object, _
                ByVal SmartHouseCommandOutput As Byte, _
                ByVal SmartHouseCommandOption As Byte, _
                ByVal SmartHouseCommandTime As Byte _
                ) Handles MedicalAlarmSmartHouseControl.RequestSendSmartHouseCommand
        '##########################################################################################################################################################
        '   Event Handler for the Smart House Control.  This is called when the Start Control button has been clicked on the Smart House control
        '   window.  The user selected data from the form which are passed as parameters is encoded in to the field 
        '   arrays.  The off-site transmission of data is then initiated.
        '
        '   Dimensions: ByVal Sender As Object,                             : Object which raised the event
        '               ByVal SmartHouseCommandOutput As Byte               : Output Number
        '               ByVal SmartHouseCommandOption As Byte               : Option on or off
        '               ByVal SmartHouseCommandTime As Byte                 : Minutes the output is turned on
        '
        '   Initial Date: 07/01/02
        '
        '############################################################################################################################################################

        cCustomer.DirectConnect = False  'This is not executed for a data pipe
        cCustomer.DialScheme = clsCustomer.DialSchemes.FaxDefeat  'This ensures an invalid tone (single ring) enables remote upload function
        cCustomer.CallBack = clsCustomer.CallBackTypes.None

        'Assign the final values to the properties
        Me.bytSmartHouseControlOutput = SmartHouseCommandOutput
        ' All three bytes are stored before the request is raised. EncodeSmartHouseData reads them
        ' when the packet is built, and they keep these values until the next request.
        Me.bytSmartHouseControlOption = SmartHouseCommandOption
        Me.bytSmartHouseControlTime = SmartHouseCommandTime

        'Create the function list
        Me.CreateUDLCommsFunctionList(clsCustomer.ZenritroCommsFunctions.RemoteControl)

        ' The function list was just rebuilt for RemoteControl, so getValue now returns the
        ' SmartHouse step.
        RaiseEvent RequestUpDownload(clsCustomer.ZenritroCommsFunctions.CommsFunctionList)

    End Sub

    Private Sub MedicalAlarmPages_RequestDefault(ByVal sender As Object) Handles MedicalAlarmPages.RequestDefault
        '##########################################################################################################################################################
        '
        '   MedicalAlarmPages_RequestDefault is the event handler that handles the user clicking on the Default Button.  This event handler causes the program options
        '   associated with the product to be set to their default values.
        '
        ' 
        '   Initial Date: 25/08/10
        '
        '   ##########################################################################################################################################################

        Call Me.DeleteProductDetails(cCustomer)
        ' The delete comes first so the table keeps one row per CustomerID, which the encoders and
        ' decoders read as Rows(0). The new row carries only CustomerID, plus the twelve-zero
        ' account number for MelnoLixBritishDTMF, so every other column takes whatever the table
        ' supplies.
        Call Me.AddProductDetails(cCustomer)
        ' The pages are reloaded after the new row exists, so they show the restored values.
        Call Me.RefreshFormData()

    End Sub

#End Region

#Region " Encode the data from the database into the data packets "

    Friend Function EncodeProductData(ByVal CustomerProductDetails As clsCustomer, ByVal DataType As LorroTix.ProductDataTypes) As Object
        '##########################################################################################################################################################
        '   EncodeProductData encodes the data from the database into the data packets
        '
        '   Dimensions: CustomerProductDetails: New cCustomer class containing the connection details
        '
        '   Initial Date: 25/01/05
        '
        '############################################################################################################################################################

        Select Case DataType

            Case LorroTix.ProductDataTypes.ProgramOptionsData

                Return EncodeProgramData(CustomerProductDetails)

            Case LorroTix.ProductDataTypes.SmartHouseControlCommand

                Return EncodeSmartHouseData()

            Case Else

                ' Returned for NoDataType, such as the hang-up step, and for any other type with
                ' no data to send.
                Return Nothing

        End Select

    End Function

    Private Function LorroTix_getProductData(ByVal _CustomerProductDetails As clsCustomer, ByVal _DataType As LorroTix.ProductDataTypes) As Object Implements ILorroTix.getProductData
        Return Me.EncodeProductData(_CustomerProductDetails, _DataType)
    End Function


    ''' <summary>
    ''' The byte order must match addresses 0, 1 and 2 in getAddressBlocks: output number, on or off
    ''' option, then minutes.
    ''' </summary>
    Private Function EncodeSmartHouseData() As Byte()
        '##########################################################################################################################################################
        '   EncodeSmartHouseData encodes the Smart House relay data into the data packet
        '
        '   Initial Date: 04/05/03
        '   Modfication History
        '       V1.0        Moved in from clsDevice
        '
        '############################################################################################################################################################

        Dim mydTMFDialCommand(0 To 2) As Byte

        mydTMFDialCommand(0) = Me.bytSmartHouseControlOutput
        mydTMFDialCommand(1) = Me.bytSmartHouseControlOption
        mydTMFDialCommand(2) = Me.bytSmartHouseControlTime

        Return mydTMFDialCommand

    End Function

    Private Function EncodeProgramData(ByVal CustomerProductDetails As clsCustomer) As Byte()
        '##########################################################################################################################################################
        '   EncodeProgramData encodes the program data F00000 into the data packets
        '
        '   Takes the product configuration data from the database and places it into the data packet
        '
        '   Dimensions: CustomerProductDetails : New cCustomer class containing the connection details
        '               PanelData() As Byte data array which the data from the database is copied to
        '
        '   Initial Date: 25/01/05
        '############################################################################################################################################################

        Dim PanelData() As Byte

        ' The layout choice uses CustomerProductDetails.Version, but the array size inside comes
        ' from PanelDataSize, which reads cCustomer. Both must carry the same version, or the
        ' array and the offsets disagree.
        If CustomerProductDetails.Version >= 13 Then
            PanelData = Me.EncodeProgramDataV13(CustomerProductDetails)
        Else
            PanelData = Me.EncodeProgramDataV10(CustomerProductDetails)
        End If


        'Reset the data changed flags (used on uploading so that if the data is loaded straight away the
        'Save data function will need to write only those changes which may be made on the forms
        If PanelData IsNot Nothing Then Call CheckData.ResetItemsChanged(ProductOption.NumberOfItems)

        ' Returns Nothing when the database read or any conversion failed.
        Return PanelData

    End Function

    Private Function EncodeProgramDataV10(ByVal CustomerProductDetails As clsCustomer) As Byte()

        Dim i As Integer
        Dim strData As String
        Dim strDataField As String
        Dim strSQLString As String
        Dim drProductData As DataRow
        Dim ProductTable As New DataTable
        'Declare a local variable for the customer ID
        Dim strCustomerID As String
        ' With 0 To PanelDataSize the array holds 330 bytes for these versions. Byte 0, the
        ' untransferred gap and every flag whose setting is false stay 0, because only true flags
        ' are written.
        Dim PanelData(0 To PanelDataSize) As Byte

        strCustomerID = CustomerProductDetails.CustomerID.ToString

        Try

            'Create a string for the SQL statement
            strSQLString = "SELECT * from tblMelnoLixMedi WHERE CustomerID = " & strCustomerID

            'Get all the records in the table by the CustomerID field
            If clsDatabase.FillDataTable(ProductTable, strSQLString) Then

                ' Only the first row is used. The table is kept at one row per CustomerID, because
                ' AddProductDetails inserts one and the Default button deletes before adding
                ' again. If the table comes back empty, Rows(0) throws and the Catch returns
                ' Nothing. A DBNull in any column read below also throws from CStr, CByte or CBool
                ' and ends the same way.
                drProductData = ProductTable.Rows(0)

                'F01110 Phone Number 1
                strData = CStr(drProductData.Item("Phone1"))
                ' The four numbers start 10 bytes apart (1, 11, 21, 31), and each is padded with
                ' '-' to 20 characters. A number longer than 20 characters is passed on unchanged,
                ' because PadRight never shortens a string. The client account number follows at
                ' 41 for 12 digits, ending before the radio IDs at 48.
                Call DataConversion.PlacePhoneNoInMessage(PanelData, 1, strData.PadRight(13 + 7, "-"c), 20)

                'F01120 Phone Number 2
                strData = CStr(drProductData.Item("Phone2"))
                Call DataConversion.PlacePhoneNoInMessage(PanelData, 11, strData.PadRight(13 + 7, "-"c), 20)

                'F01130 Phone Number 3
                strData = CStr(drProductData.Item("Phone3"))
                Call DataConversion.PlacePhoneNoInMessage(PanelData, 21, strData.PadRight(13 + 7, "-"c), 20)

                'F01140 Phone Number 4
                strData = CStr(drProductData.Item("Phone4"))
                Call DataConversion.PlacePhoneNoInMessage(PanelData, 31, strData.PadRight(13 + 7, "-"c), 20)

                'F01210 Client Account Number BCD
                Call DataConversion.PlaceStringInMessage(PanelData, 41, CStr(drProductData.Item("PrefClientAccountNumber")), 12)

                'F00600 Radio devices IDCode, Type and Option
                For i = 1 To 8

                    'The code is passed as in 16 bit binary digits
                    strDataField = "RadioKey" & i & "IDCode"
                    ' Worked offsets for device 3 (i = 3): key ID at 48 + 4 = 52, detector ID at
                    ' 64 + 4 = 68, key type at 82, detector type at 90, key option at 98 and
                    ' detector option at 106. Each ID takes two bytes, so the eight keys fill 48
                    ' to 63 and the eight detectors 64 to 79. These must match the offsets that
                    ' DecodeProgramDataV10 reads.
                    Call DataConversion.PlaceBinaryStringInMessage(PanelData, 48 + ((i - 1) * 2), CStr(drProductData.Item(strDataField)), 2)

                    strDataField = "RadioDetector" & i & "IDCode"
                    Call DataConversion.PlaceBinaryStringInMessage(PanelData, 64 + ((i - 1) * 2), CStr(drProductData.Item(strDataField)), 2)

                    strDataField = "RadioKey" & i & "Type"
                    PanelData(80 + (i - 1)) = CByte(drProductData.Item(strDataField))

                    strDataField = "RadioDetector" & i & "Type"
                    PanelData(88 + (i - 1)) = CByte(drProductData.Item(strDataField))

                    'Radio Detector Options
                    'This is not used in V1.0
                    strDataField = "RadioKey" & i & "Option"
                    PanelData(96 + (i - 1)) = CByte(drProductData.Item(strDataField))

                    strDataField = "RadioDetector" & i & "Option"
                    'This is not used in V1.0
                    PanelData(104 + (i - 1)) = CByte(drProductData.Item(strDataField))

                Next i

                'F0B010   Input/ Output options high byte
                PanelData(208) = CInt(drProductData.Item("Input1")) * 16
                ' Input1 goes in the high nibble and Input2 in the low one. For example, Input1 =
                ' 2 and Input2 = 1 give 2 * 16 + 1 = 33 (hex 21). Each value must be 0 to 15. At
                ' 16 or more, the product or the sum exceeds 255, the Byte assignment overflows,
                ' and the Catch returns Nothing for the whole encode.
                PanelData(208) += CByte(drProductData.Item("Input2"))

                'F0B020   Input/ Output options high byte
                PanelData(209) = CInt(drProductData.Item("Input3")) * 16
                ' Same packing: Input3 is the high nibble and Input4 the low nibble of one byte,
                ' each 0 to 15.
                PanelData(209) += CByte(drProductData.Item("Input4"))

                'F0B030   Input/ Output options high byte
                PanelData(210) = CInt(drProductData.Item("Output1")) * 16
                ' Output1 is the high nibble and Output2 the low one. The Output3 byte that
                ' follows carries Output3 in its high nibble only, so its low nibble is always 0.
                ' The output lists offer 0 to 10, which fits in four bits.
                PanelData(210) += CByte(drProductData.Item("Output2"))

                'F0B040  Output3 off time is held in the low byte of the Output3 value
                PanelData(211) = CInt(drProductData.Item("Output3")) * 16

                'F0B750   Control button
                'bit0 = enable(1)/disable(0)
                If CBool(drProductData.Item("PrefCancelButton")) Then PanelData(212) = 1

                'F0B041   Exit time
                PanelData(213) = CByte(drProductData.Item("PrefExitTime"))

                'F0B042   Preset alarm time
                PanelData(214) = CByte(drProductData.Item("PrefPreAlarmTime"))

                'F0B701  Alarm lockout  holdup
                'bit0=lockout disabled(0)/ enabled(1)
                If CBool(drProductData.Item("PrefLockout")) Then PanelData(215) = 1

                'F0B040   Supervision time
                PanelData(216) = CByte(drProductData.Item("PrefSupervision"))

                'F0B044   Overdue alarm time
                PanelData(217) = CByte(drProductData.Item("PrefOverDueTimer"))

                'F0B045   Inactivity time
                PanelData(218) = CByte(drProductData.Item("PrefInactivityTimer"))

                '1 = Active when disarmed (normally off)
                'F0B706    Inactivity time
                'bit0 = 1 : Active when disarmed (normally off)
                If CBool(drProductData.Item("PrefInactivityRestore")) Then PanelData(219) = 1

                'F0B704    Quiet Mode
                'bit0 = 1 : Active in quiet mode
                If CBool(drProductData.Item("PrefQuiet")) Then PanelData(220) = 1

                'F0B002   Answer on/off and land/mobile phones
                PanelData(221) = CByte(drProductData.Item("PrefPhoneOption"))

                'F0B003    Answer Time limit
                PanelData(222) = CByte(drProductData.Item("PrefAnswerCall"))

                'F0B711    Callback
                '1 = enabled (C1)
                'bit0 : (C1) callback enable										(0=disable, 1=enable)
                'bit1 : (C2) CID add code 112 to a current phone number 						(0=disable, 1=enable)
                'bit2 : (C3) CID add code 113 to a current phone number 						(0=disable, 1=enable)
                'bit3 : (C4) CID overwrite a current phone number with code 112						(0=disable, 1=enable)
                'bit4 : (C5) CID overwrite a current phone number with code 113						(0=disable, 1=enable)
                'bit5 : (C6) CID overwrite a current phone number							(0=disable, 1=enable)
                'bit6 : (C7) add last number dialled at a current phone number (mobile phones 0,3,4)	(0=disable, 1=enable)
                'bit7 : (C8) add CLIP number to a current phone number					(0=disable, 1=enable)
                If CBool(drProductData.Item("PrefCallbackC1")) Then PanelData(223) = 1
                ' Each callback option C1 to C8 has its own byte, 223 to 230, set to 1 when the
                ' option is on and left 0 otherwise. The decoder reads only bit0 of each of these
                ' bytes.
                If CBool(drProductData.Item("PrefCallbackC2")) Then PanelData(224) = 1
                If CBool(drProductData.Item("PrefCallbackC3")) Then PanelData(225) = 1
                If CBool(drProductData.Item("PrefCallbackC4")) Then PanelData(226) = 1
                If CBool(drProductData.Item("PrefCallbackC5")) Then PanelData(227) = 1
                If CBool(drProductData.Item("PrefCallbackC6")) Then PanelData(228) = 1
                If CBool(drProductData.Item("PrefCallbackC7")) Then PanelData(229) = 1
                If CBool(drProductData.Item("PrefCallbackC8")) Then PanelData(230) = 1

                'F0B701  PABX tones
                'bit0= tones disabled(0)/enabled(1)
                If CBool(drProductData.Item("PrefPABXTones")) Then PanelData(231) = 1

                'F0B701  Number of rings
                '2 (default) - 9 rings
                PanelData(232) = CByte(drProductData.Item("PrefRingsDetected"))

                'F0B000  Type of metering (country)
                PanelData(233) = CByte(drProductData.Item("PrefCountry"))

                'F0B005  Upload/ downoad
                PanelData(234) = CByte(drProductData.Item("PrefUpDownload"))

                'F0B033  System and Detector Batteries Voice Message
                'a0010110 = Send Log every 6 hours

                'F0B050
                'Time of the voice message is sent. The hours and minutes is published in the EEPROM because the same time minutes is 
                'used for all devices. Therefore the minutes is populated for the first detector.
                PanelData(235) = CByte(drProductData.Item("SystemVoiceMessageStartTime"))

                'F0B051
                '3,4,6,8,12,24h.
                PanelData(236) = CByte(drProductData.Item("SystemVoiceMessageFrequency"))

                'Medical device properties
                'F0B052
                'Illuminated buttons
                '0 = Never
                '1 = Only when AC OK
                '2 = Only when AC failed
                '3 = Always
                PanelData(237) = CByte(drProductData.Item("SystemLightBrightness"))

                'F0B753
                '1 = Automatically picks up the telephone line on ring detection to allow listening when there are band configurations
                If CBool(drProductData.Item("SystemEnableListen")) Then PanelData(238) = 1

                'F0B054
                '0 = Insensitive
                '1 = Sensitive 1
                '2 = Sensitive 2
                '3 = Sensitive 3
                PanelData(239) = CByte(drProductData.Item("SystemMicrophoneSensitivity"))

                'F0B055
                '0 = Quietest
                '1 = Quiet
                '2 = Loud
                '3 = Loudest
                PanelData(240) = CByte(drProductData.Item("SystemSpeakerVolume"))

                'F0B056
                '
                '0 = 31db
                PanelData(241) = CByte(drProductData.Item("SystemLineBalanceAttenuation"))

                'F0B057
                '
                '0 = -38dB
                PanelData(242) = CByte(drProductData.Item("SystemLineToneOutputLevel"))

                'F0B060
                'Ch0 - 7 = EMG.
                'Ch8 - 15 = Call
                'Ch16 = Package
                PanelData(243) = CByte(drProductData.Item("ReportMainHelp"))

                'F0B741
                'Report call to be sent 0=disabled 1=enabled
                If CBool(drProductData.Item("ReportCallSend")) Then PanelData(244) = 1

                'F0B061
                '30Sec
                '1 - 15
                '15 x ReportMainNextTestCallTime * Sec
                PanelData(245) = CByte(drProductData.Item("ReportNextTestCallTime"))

                'F0B042
                'Number of sec between calls e.g. 20sec ; default TestCallTime = 3 (60sec), 10 = 300sec
                PanelData(246) = CByte(drProductData.Item("ReportTestCallTime"))

                'F0B743
                'Send Restore Codes 0=disabled 1=enabled
                If CBool(drProductData.Item("ReportRestores")) Then PanelData(247) = 1

                'F0B063
                'Send Abort message
                '0 = once only, 1 = every four hours, 2 = every 24 hours
                PanelData(248) = CByte(drProductData.Item("ReportMainsFail"))

                'F0B744
                'Raize report (send code) on exit/entry 0=disabled 1=enabled
                If CBool(drProductData.Item("ReportOpenClose")) Then PanelData(249) = 1

                'F0B064
                'Send Low Battery Message
                '0 = no message
                '1 = Send messages when Main Battery is low
                '2 = send messages from : Main battery + all devices
                '3 = send messages from : all devices
                PanelData(250) = CByte(drProductData.Item("ReportLowBattery"))

                'F0B745
                'If detector is not running on a Lockout Code
                'A message is sent every 24h even though Low Battery message is active.
                'bit0 : Abort Message Lockout Code 0=disabled 1=enabled
                If CBool(drProductData.Item("ReportLowBatteryDaily")) Then PanelData(251) = 1

                'F71230
                'Doorbell Tune visible in the Main.
                'F71231
                '7 = D07 default
                'F00100 Doorbell Tempo
                '
                PanelData(252) = CByte(drProductData.Item("DoorbellTuneTempo1"))

                ' Each doorbell record is 26 bytes, a tempo byte followed by the tune. The three
                ' tempos therefore sit 26 apart at 252, 278 and 304, and each tune starts one byte
                ' after its tempo. The third record ends at 304 + 25 = 329, the last V1 address.
                PanelData(278) = CByte(drProductData.Item("DoorbellTuneTempo2"))

                PanelData(304) = CByte(drProductData.Item("DoorbellTuneTempo3"))

                '00h = 127d = GeeDooo
                '0Fh = 15d = - Short sound
                '00h = 0d = Doorbell ON
                '
                'Ch - Only changes in the Main 
                Call DataConversion.PlaceStringInMessage(PanelData, 253, CStr(drProductData.Item("DoorbellTune1")), 50)

                ' The tunes start at 253, 279 and 305, one byte after each tempo.
                Call DataConversion.PlaceStringInMessage(PanelData, 279, CStr(drProductData.Item("DoorbellTune2")), 50)

                Call DataConversion.PlaceStringInMessage(PanelData, 305, CStr(drProductData.Item("DoorbellTune3")), 50)

            Else

                'Failed to obtain the product data
                Return Nothing

            End If

        Catch ex As Exception

            ' Any failure shows the message and returns Nothing, so a partly filled array is never
            ' returned. EncodeProgramData then leaves the change flags as they were.
            Call MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")

            Return Nothing

        End Try

        Return PanelData

    End Function

    Private Function EncodeProgramDataV13(ByVal CustomerProductDetails As clsCustomer) As Byte()

        Dim i As Integer
        Dim strData As String
        Dim strDataField As String
        Dim strSQLString As String
        Dim drProductData As DataRow
        Dim ProductTable As New DataTable
        'Declare a local variable for the customer ID
        Dim strCustomerID As String
        ' The array holds 350 bytes for version 1.3 and later. Bytes not written here stay 0.
        Dim PanelData(0 To PanelDataSize) As Byte

        strCustomerID = CustomerProductDetails.CustomerID.ToString

        Try

            'Create a string for the SQL statement
            strSQLString = "SELECT * from tblMelnoLixMedi WHERE CustomerID = " & strCustomerID

            'Get all the records in the table by the CustomerID field
            If clsDatabase.FillDataTable(ProductTable, strSQLString) Then

                ' As in V1, an empty table or a DBNull column throws here or below, and the method
                ' returns Nothing after the message.
                drProductData = ProductTable.Rows(0)

                'F01110 Phone Number 1
                strData = CStr(drProductData.Item("Phone1"))
                ' The numbers start 15 bytes apart (1, 16, 31, 46) and are padded to 30
                ' characters. This pushes the account number to 61 and every later field 20 bytes
                ' higher than in V1. A number over 30 characters is not shortened.
                Call DataConversion.PlacePhoneNoInMessage(PanelData, 1, strData.PadRight(30, "-"c), 30)

                'F01120 Phone Number 2
                strData = CStr(drProductData.Item("Phone2"))
                Call DataConversion.PlacePhoneNoInMessage(PanelData, 16, strData.PadRight(30, "-"c), 30)

                'F01130 Phone Number 3
                strData = CStr(drProductData.Item("Phone3"))
                Call DataConversion.PlacePhoneNoInMessage(PanelData, 31, strData.PadRight(30, "-"c), 30)

                'F01140 Phone Number 4
                strData = CStr(drProductData.Item("Phone4"))
                Call DataConversion.PlacePhoneNoInMessage(PanelData, 46, strData.PadRight(30, "-"c), 30)

                'F01210 Client Account Number BCD
                Call DataConversion.PlaceStringInMessage(PanelData, 61, CStr(drProductData.Item("PrefClientAccountNumber")), 12)

                'F00600 Radio devices IDCode, Type and Option
                For i = 1 To 8

                    'The code is passed as in 16 bit binary digits
                    strDataField = "RadioKey" & i & "IDCode"
                    ' Worked offsets for device 3 (i = 3): key ID at 68 + 4 = 72, detector ID at
                    ' 84 + 4 = 88, key type at 102, detector type at 110, key option at 118 and
                    ' detector option at 126. The last detector option, 124 + 7 = 131, is the end
                    ' of the first V13 address block.
                    Call DataConversion.PlaceBinaryStringInMessage(PanelData, 68 + ((i - 1) * 2), CStr(drProductData.Item(strDataField)), 2)

                    strDataField = "RadioDetector" & i & "IDCode"
                    Call DataConversion.PlaceBinaryStringInMessage(PanelData, 84 + ((i - 1) * 2), CStr(drProductData.Item(strDataField)), 2)

                    strDataField = "RadioKey" & i & "Type"
                    PanelData(100 + (i - 1)) = CByte(drProductData.Item(strDataField))

                    strDataField = "RadioDetector" & i & "Type"
                    PanelData(108 + (i - 1)) = CByte(drProductData.Item(strDataField))

                    'Radio Detector Options
                    'This is not used in V1.0
                    strDataField = "RadioKey" & i & "Option"
                    PanelData(116 + (i - 1)) = CByte(drProductData.Item(strDataField))

                    strDataField = "RadioDetector" & i & "Option"
                    'This is not used in V1.0
                    PanelData(124 + (i - 1)) = CByte(drProductData.Item(strDataField))

                Next i

                'F0B010   Input/ Output options high byte
                PanelData(228) = CInt(drProductData.Item("Input1")) * 16
                ' Same nibble packing as V1, 20 bytes higher. Input1 = 2 with Input2 = 1 gives 33
                ' at address 228. Values above 15 overflow the Byte, and the encode returns
                ' Nothing.
                PanelData(228) += CByte(drProductData.Item("Input2"))

                'F0B020   Input/ Output options high byte
                PanelData(229) = CInt(drProductData.Item("Input3")) * 16
                ' Input3 is the high nibble and Input4 the low nibble, each 0 to 15.
                PanelData(229) += CByte(drProductData.Item("Input4"))

                'F0B030   Input/ Output options high byte
                PanelData(230) = CInt(drProductData.Item("Output1")) * 16
                ' Output1 and Output2 share address 230. Output3 follows alone in the high nibble
                ' of 231.
                PanelData(230) += CByte(drProductData.Item("Output2"))

                'F0B040  Output3 off time is held in the low byte of the Output3 value
                PanelData(231) = CInt(drProductData.Item("Output3")) * 16

                'F0B750   Control button
                'bit0 = enable(1)/disable(0)
                If CBool(drProductData.Item("PrefCancelButton")) Then PanelData(232) = 1

                'F0B041   Exit time
                PanelData(233) = CByte(drProductData.Item("PrefExitTime"))

                'F0B042   Preset alarm time
                PanelData(234) = CByte(drProductData.Item("PrefPreAlarmTime"))

                'F0B701  Alarm lockout  holdup
                'bit0=lockout disabled(0)/ enabled(1)
                If CBool(drProductData.Item("PrefLockout")) Then PanelData(235) = 1

                'F0B040   Supervision time
                PanelData(236) = CByte(drProductData.Item("PrefSupervision"))

                'F0B044   Overdue alarm time
                PanelData(237) = CByte(drProductData.Item("PrefOverDueTimer"))

                'F0B045   Inactivity time
                PanelData(238) = CByte(drProductData.Item("PrefInactivityTimer"))

                '1 = Active when disarmed (normally off)
                'F0B706    Inactivity time
                'bit0 = 1 : Active when disarmed (normally off)
                If CBool(drProductData.Item("PrefInactivityRestore")) Then PanelData(239) = 1

                'F0B704    Quiet Mode
                'bit0 = 1 : Active in quiet mode
                If CBool(drProductData.Item("PrefQuiet")) Then PanelData(240) = 1

                'F0B002   Answer on/off and land/mobile phones
                PanelData(241) = CByte(drProductData.Item("PrefPhoneOption"))

                'F0B003    Answer Time limit
                PanelData(242) = CByte(drProductData.Item("PrefAnswerCall"))

                'F0B711    Callback
                '1 = enabled (C1)
                'bit0 : (C1) callback enable										(0=disable, 1=enable)
                'bit1 : (C2) CID add code 112 to a current phone number 						(0=disable, 1=enable)
                'bit2 : (C3) CID add code 113 to a current phone number 						(0=disable, 1=enable)
                'bit3 : (C4) CID overwrite a current phone number with code 112						(0=disable, 1=enable)
                'bit4 : (C5) CID overwrite a current phone number with code 113						(0=disable, 1=enable)
                'bit5 : (C6) CID overwrite a current phone number							(0=disable, 1=enable)
                'bit6 : (C7) add last number dialled at a current phone number (mobile phones 0,3,4)	(0=disable, 1=enable)
                'bit7 : (C8) add CLIP number to a current phone number					(0=disable, 1=enable)
                If CBool(drProductData.Item("PrefCallbackC1")) Then PanelData(243) = 1
                ' The V13 callback bytes are 243 to 250, one per option, each 0 or 1.
                If CBool(drProductData.Item("PrefCallbackC2")) Then PanelData(244) = 1
                If CBool(drProductData.Item("PrefCallbackC3")) Then PanelData(245) = 1
                If CBool(drProductData.Item("PrefCallbackC4")) Then PanelData(246) = 1
                If CBool(drProductData.Item("PrefCallbackC5")) Then PanelData(247) = 1
                If CBool(drProductData.Item("PrefCallbackC6")) Then PanelData(248) = 1
                If CBool(drProductData.Item("PrefCallbackC7")) Then PanelData(249) = 1
                If CBool(drProductData.Item("PrefCallbackC8")) Then PanelData(250) = 1

                'F0B701  PABX tones
                'bit0= tones disabled(0)/enabled(1)
                If CBool(drProductData.Item("PrefPABXTones")) Then PanelData(251) = 1

                'F0B701  Number of rings
                '2 (default) - 9 rings
                PanelData(252) = CByte(drProductData.Item("PrefRingsDetected"))

                'F0B000  Type of metering (country)
                PanelData(253) = CByte(drProductData.Item("PrefCountry"))

                'F0B005  Upload/ downoad
                PanelData(254) = CByte(drProductData.Item("PrefUpDownload"))

                'F0B033  System and Detector Batteries Voice Message
                'a0010110 = Send Log every 6 hours

                'F0B050
                'Time of the voice message is sent. The hours and minutes is published in the EEPROM because the same time minutes is 
                'used for all devices. Therefore the minutes is populated for the first detector.
                PanelData(255) = CByte(drProductData.Item("SystemVoiceMessageStartTime"))

                'F0B051
                '3,4,6,8,12,24h.
                PanelData(256) = CByte(drProductData.Item("SystemVoiceMessageFrequency"))

                'Medical device properties
                'F0B052
                'Illuminated buttons
                '0 = Never
                '1 = Only when AC OK
                '2 = Only when AC failed
                '3 = Always
                PanelData(257) = CByte(drProductData.Item("SystemLightBrightness"))

                'F0B753
                '1 = Automatically picks up the telephone line on ring detection to allow listening when there are band configurations
                If CBool(drProductData.Item("SystemEnableListen")) Then PanelData(258) = 1

                'F0B054
                '0 = Insensitive
                '1 = Sensitive 1
                '2 = Sensitive 2
                '3 = Sensitive 3
                PanelData(259) = CByte(drProductData.Item("SystemMicrophoneSensitivity"))

                'F0B055
                '0 = Quietest
                '1 = Quiet
                '2 = Loud
                '3 = Loudest
                PanelData(260) = CByte(drProductData.Item("SystemSpeakerVolume"))

                'F0B056
                '
                '0 = 31db
                PanelData(261) = CByte(drProductData.Item("SystemLineBalanceAttenuation"))

                'F0B057
                '
                '0 = -38dB
                PanelData(262) = CByte(drProductData.Item("SystemLineToneOutputLevel"))

                'F0B060
                'Ch0 - 7 = EMG.
                'Ch8 - 15 = Call
                'Ch16 = Package
                PanelData(263) = CByte(drProductData.Item("ReportMainHelp"))

                'F0B741
                'Report call to be sent 0=disabled 1=enabled
                If CBool(drProductData.Item("ReportCallSend")) Then PanelData(264) = 1

                'F0B061
                '30Sec
                '1 - 15
                '15 x ReportMainNextTestCallTime * Sec
                PanelData(265) = CByte(drProductData.Item("ReportNextTestCallTime"))

                'F0B042
                'Number of sec between calls e.g. 20sec ; default TestCallTime = 3 (60sec), 10 = 300sec
                PanelData(266) = CByte(drProductData.Item("ReportTestCallTime"))

                'F0B743
                'Send Restore Codes 0=disabled 1=enabled
                If CBool(drProductData.Item("ReportRestores")) Then PanelData(267) = 1

                'F0B063
                'Send Abort message
                '0 = once only, 1 = every four hours, 2 = every 24 hours
                PanelData(268) = CByte(drProductData.Item("ReportMainsFail"))

                'F0B744
                'Raize report (send code) on exit/entry 0=disabled 1=enabled
                If CBool(drProductData.Item("ReportOpenClose")) Then PanelData(269) = 1

                'F0B064
                'Send Low Battery Message
                '0 = no message
                '1 = Send messages when Main Battery is low
                '2 = send messages from : Main battery + all devices
                '3 = send messages from : all devices
                PanelData(270) = CByte(drProductData.Item("ReportLowBattery"))

                'F0B745
                'If detector is not running on a Lockout Code
                'A message is sent every 24h even though Low Battery message is active.
                'bit0 : Abort Message Lockout Code 0=disabled 1=enabled
                If CBool(drProductData.Item("ReportLowBatteryDaily")) Then PanelData(271) = 1

                'F71230
                'Doorbell Tune visible in the Main.
                'F71231
                '7 = D07 default
                'F00100 Doorbell Tempo
                '
                PanelData(272) = CByte(drProductData.Item("DoorbellTuneTempo1"))

                ' The V13 doorbell records are the V1 records moved up by 20. Tempos are at 272,
                ' 298 and 324, 26 bytes apart, and the third record ends at 324 + 25 = 349, the
                ' last V13 address.
                PanelData(298) = CByte(drProductData.Item("DoorbellTuneTempo2"))

                PanelData(324) = CByte(drProductData.Item("DoorbellTuneTempo3"))

                '00h = 127d = GeeDooo
                '0Fh = 15d = - Short sound
                '00h = 0d = Doorbell ON
                '
                'Ch - Only changes in the Main 
                Call DataConversion.PlaceStringInMessage(PanelData, 273, CStr(drProductData.Item("DoorbellTune1")), 50)

                ' The tunes start at 273, 299 and 325, one byte after each tempo.
                Call DataConversion.PlaceStringInMessage(PanelData, 299, CStr(drProductData.Item("DoorbellTune2")), 50)

                Call DataConversion.PlaceStringInMessage(PanelData, 325, CStr(drProductData.Item("DoorbellTune3")), 50)
            Else

                'Failed to obtain the product data
                Return Nothing

            End If

        Catch ex As Exception

            ' Same as V1: on any exception, Nothing is returned and the change flags are not
            ' reset.
            Call MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")

            Return Nothing

        End Try

        Return PanelData

    End Function

#End Region

#Region " Decode Data From V2 Boards to Fields in Database "

    ''' <summary>
    ''' Only ProgramOptionsData is stored. Any other data type, including a SmartHouse control
    ''' reply, is ignored.
    ''' </summary>
    Friend Sub DecodeData(ByVal CustomerProductDetails As clsCustomer, ByVal ProductDataType As LorroTix.ProductDataTypes, ByVal Data As Object)
        '##########################################################################################################################################################
        '   DecodeData decodes the program data F00000 from the product to the fields in the database
        '
        '   Takes the F00000 data from the processing buffer and writes it to the appropriate fields in the database
        '
        '   Initial Date: 25/01/05
        '
        '##########################################################################################################################################################

        Select Case ProductDataType

            Case LorroTix.ProductDataTypes.ProgramOptionsData

                If CustomerProductDetails.Version >= 13 Then
                    ' CType throws if Data is not a Byte array. The cast runs before the decoders'
                    ' Try blocks, so that exception reaches the caller.
                    Call DecodeProgramDataV13(CustomerProductDetails, CType(Data, Byte()))
                Else
                    Call DecodeProgramDataV10(CustomerProductDetails, CType(Data, Byte()))
                End If


        End Select

    End Sub

    Private Sub LorroTix_UpdateProductData(ByVal _CustomerProductDetails As clsCustomer, ByVal _ProductDataType As LorroTix.ProductDataTypes, ByVal _Data As Object) Implements ILorroTix.UpdateProductData
        Call Me.DecodeData(_CustomerProductDetails, _ProductDataType, _Data)
    End Sub

    ''' <summary>
    ''' Example: the value it's becomes it''s, which the database reads back as the original text.
    ''' </summary>
    Private Shared Function SQLText(ByVal Value As String) As String
        'Doubles any single quote so that the value can be placed inside a quoted SQL string
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' Builds one UPDATE statement over every column from the uploaded bytes and runs it once. The
    ''' customer and the model test come from the global cCustomer, not from CustomerProductDetails.
    ''' ProductData must reach at least index 304. A shorter buffer throws before anything is
    ''' executed, and the Catch only shows the message.
    ''' </summary>
    Private Sub DecodeProgramDataV10(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        '##########################################################################################################################################################
        '   DecodeProgramData decodes the program data F00000 from the product to the fields in the database
        '
        '   Takes the F00000 data from the processing buffer and writes it to the appropriate fields in the
        '   database
        '
        '   Dimensions: cCustomer : cCustomer (allocate if not already allocated and clear the data)
        '               ProductData() as Byte the data array which contains the program data
        '
        '   Initial Date: 25/01/05
        '
        '############################################################################################################################################################

        Dim strSQLString As String
        Dim ProductTable As New DataTable
        Dim drProductData As DataRow
        Dim strSQL As New List(Of String)
        ' Abort starts False. It is set when no row is found or when the update fails, and either
        ' case shows a single "Update database failed." message.
        Dim Abort As Boolean

        'Reset the data changed flags (used on uploading so that if the data is loaded straight away the
        'Save data function will need to write only those changes which may be made on the forms
        Call CheckData.ResetItemsChanged(ProductOption.NumberOfItems)

        'Declare a local variable for the customer ID
        Dim strCustomerID As String
        ' The ID comes from the global cCustomer. Callers must make sure it is the same customer
        ' as the ProductData being decoded.
        strCustomerID = Globals.cCustomer.CustomerID.ToString

        ' Every flag below is decoded from bit0 only, so a byte of 3 reads as True and 2 as False.
        ' Numeric fields are written with ToString. Phone numbers, the account number and tunes go
        ' through SQLText, because they are placed inside quotes.
        Try

            'The product data is not stored on the database until the download is invoked
            'Write from the EEPROM data to the appropriate fields in the panel table
            strSQLString = "SELECT * from tblMelnoLixMedi WHERE CustomerID = " & strCustomerID

            'Get all the records in the table by the CustomerID field
            If clsDatabase.FillDataTable(ProductTable, strSQLString) Then

                'Should only be one row (1st row contains the data)
                drProductData = ProductTable.Rows(0)

                'There is data in the tblMelnoLixMedi database so update it
                strSQLString = "UPDATE tblMelnoLixMedi SET "

                '01110 = Phone Number 1
                strSQLString += "Phone1 = '" & SQLText(CheckData.CheckString(DataConversion.getPhoneNoString(ProductData, 1, 13 + 7), _
                                                                    CStr(drProductData.Item("Phone1")), _
                                                                      ProductOption.PhoneNumber1)) & "', "

                '01120 = Phone Number 2
                strSQLString += "Phone2 = '" & SQLText(CheckData.CheckString(DataConversion.getPhoneNoString(ProductData, 11, 13 + 7), _
                                                          CStr(drProductData.Item("Phone2")), _
                                                            ProductOption.PhoneNumber2)) & "', "


                '01130 = Phone Number 3
                strSQLString += "Phone3 = '" & SQLText(CheckData.CheckString(DataConversion.getPhoneNoString(ProductData, 21, 13 + 7), _
                                                                    CStr(drProductData.Item("Phone3")), _
                                                                     ProductOption.PhoneNumber3)) & "', "


                '01140 = Phone Number 4
                strSQLString += "Phone4 = '" & SQLText(CheckData.CheckString(DataConversion.getPhoneNoString(ProductData, 31, 13 + 7), _
                                                            CStr(drProductData.Item("Phone4")), _
                                                                  ProductOption.PhoneNumber4)) & "', "

                Dim Hexadecimal As Boolean
                Dim NumberOfHexDigits As Byte

                ' This test also reads cCustomer. For MelnoLixBritishDTMF the account number is
                ' read as 12 digits with Hexadecimal False, and for every other model as 4 digits
                ' with Hexadecimal True. The bytes start at 41 here and at 61 in V13.
                If cCustomer.ProductModel = LorroTix.ProductModels.MelnoLixBritishDTMF Then
                    'The British DTMF product records the account number as four hexadecimal digits.
                    'The Client Account Number (when used) is not displayed or compared with the one stored in the database
                    Hexadecimal = False
                    NumberOfHexDigits = 12

                Else
                    'This is one of the "new type" overseas products.  The aim is to get the NCE to update their
                    'non-privtae DTMF devices with a precoded Client Account Number.  The QR will also be displayed,
                    'whether privately or by NCE coding, as four hex digits.
                    'When privately coded, the 12 digits recorded on the product will only hold the first 8 characters of
                    'the Client Account Number in In BCD format.  The other 4 digits should be 0F.  The Client Account
                    'Number (when used) must be displayed and compared with the one stored in the database
                    Hexadecimal = True
                    NumberOfHexDigits = 4
                End If

                '01210 = Client Account Number
                strSQLString += "PrefClientAccountNumber = '" & SQLText(CheckData.CheckString( _
                                                            DataConversion.getZensaVioClientAccountNumberString(ProductData, _
                                                                    41, _
                                                                    NumberOfHexDigits, _
                                                                    Hexadecimal), _
                                                            CStr(drProductData.Item("PrefClientAccountNumber")), _
                                                                ProductOption.PrefClientAccountNumber)) & "', "

                Dim strDataField As String

                Dim i As Integer
                Dim strData As String

                'Issue 150
                'The following options are contained in the F00600 command.  The data from the following EEPROM registers are
                'stored in the ProductData array which has been extracted from the F00600 command:
                '   00048   RadioKey1IDCode
                '   00049   RadioKey2IDCode
                '   00050   RadioKey3IDCode
                '   00051   RadioKey4IDCode
                '   00052   RadioKey5IDCode
                '   00053   RadioKey6IDCode
                '   00054   RadioKey7IDCode
                '   00055   RadioKey8IDCode
                '   00064   RadioDetector1IDCode
                '   00065   RadioDetector2IDCode
                '   00066   RadioDetector3IDCode
                '   00067   RadioDetector4IDCode
                '   00068   RadioDetector5IDCode
                '   00069   RadioDetector6IDCode
                '   00070   RadioDetector7IDCode
                '   00071   RadioDetector8IDCode
                '   00080   RadioKey1Type
                '   00081   RadioKey2Type
                '   00082   RadioKey3Type
                '   00083   RadioKey4Type
                '   00084   RadioKey5Type
                '   00085   RadioKey6Type
                '   00086   RadioKey7Type
                '   00087   RadioKey8Type
                '   00096   RadioKey1Option
                '   00097   RadioKey2Option
                '   00098   RadioKey3Option
                '   00099   RadioKey4Option
                '   00100   RadioKey5Option
                '   00101   RadioKey6Option
                '   00102   RadioKey7Option
                '   00103   RadioKey8Option
                '   00088   RadioDetector1Type
                '   00089   RadioDetector2Type
                '   00090   RadioDetector3Type
                '   00091   RadioDetector4Type
                '   00092   RadioDetector5Type
                '   00093   RadioDetector6Type
                '   00094   RadioDetector7Type
                '   00095   RadioDetector8Type
                '   00104   RadioDetector1Option
                '   00105   RadioDetector2Option
                '   00106   RadioDetector3Option
                '   00107   RadioDetector4Option
                '   00108   RadioDetector5Option
                '   00109   RadioDetector6Option
                '   00110   RadioDetector7Option
                '   00111   RadioDetector8Option
                '
                'Radio Devices
                '00600
                For i = 1 To 8

                    'RadioKey1IDCode  Range 00030 to 00037
                    strDataField = "RadioKey" & i & "IDCode"
                    ' The two ID bytes are read as a 16-bit binary string. An all-zero ID is
                    ' stored as an empty string, so an unused slot shows blank rather than as
                    ' sixteen zeros.
                    strData = DataConversion.getBinaryString(ProductData, 48 + ((i - 1) * 2), 2)
                    If strData = "0000000000000000" Then strData = ""
                    ' ProductOption.RadioKey1IDCode + (i - 1) depends on the enum order. For i = 3
                    ' it gives 58 + 2 = 60, which is RadioKey3IDCode. Every other group in this
                    ' loop works the same way.
                    strSQLString += strDataField & " = '" & _
                                    CheckData.CheckString(strData, _
                                                                CStr(drProductData.Item(strDataField)), _
                                                                    ProductOption.RadioKey1IDCode + (i - 1)) & "', "

                    'RadioDetector1IDCode range 00038 to 00045
                    strDataField = "RadioDetector" & i & "IDCode"
                    strData = DataConversion.getBinaryString(ProductData, 64 + ((i - 1) * 2), 2)
                    If strData = "0000000000000000" Then strData = ""
                    strSQLString += strDataField & " = '" & _
                                    CheckData.CheckString(strData, _
                                                                CStr(drProductData.Item(strDataField)), _
                                                                ProductOption.RadioDetector1IDCode + (i - 1)) & "', "


                    'RadioKey1Type range 00046 to 00053
                    strDataField = "RadioKey" & i & "Type"
                    strSQLString += strDataField & " = " & _
                                    CheckData.CheckByte(ProductData(80 + (i - 1)), _
                                                                CByte(drProductData.Item(strDataField)), _
                                                                ProductOption.RadioKey1Type + (i - 1)).ToString & ", "

                    'RadioDetector1Type range 00046 to 00053
                    strDataField = "RadioDetector" & i & "Type"
                    strSQLString += strDataField & " = " & _
                                    CheckData.CheckByte(ProductData(88 + (i - 1)), _
                                                                CByte(drProductData.Item(strDataField)), _
                                                                ProductOption.RadioDetector1Type + (i - 1)).ToString & ", "

                    'RadioKey1Option range 00046 to 00053
                    strDataField = "RadioKey" & i & "Option"
                    strSQLString += strDataField & " = " & _
                                    CheckData.CheckByte(ProductData(96 + (i - 1)), _
                                                                CByte(drProductData.Item(strDataField)), _
                                                                ProductOption.RadioKey1Option + (i - 1)).ToString & ", "

                    'RadioDetector1Option range 00046 to 00053
                    strDataField = "RadioDetector" & i & "Option"
                    strSQLString += strDataField & " = " & _
                                    CheckData.CheckByte(ProductData(104 + (i - 1)), _
                                        CByte(drProductData.Item(strDataField)), _
                                            ProductOption.RadioDetector1Option + (i - 1)).ToString & ", "


                Next i


                'F0B010   Input/ Output options high byte
                'Input1        (ok)		(Binary value)          00208    ; OOOO      -                  ; postion  0,1 (4bits)
                'Input2        ok		(Binary value)          00208    ; -         OOOO               ; postion  4,5 (4bits)
                strSQLString += "Input1 = " & CheckData.CheckByte(ProductData(208) \ 16, _
                                                                  CByte(drProductData.Item("Input1")), _
                                                                  ProductOption.Input1).ToString & ", "

                ' Worked split: a byte of 33 (hex 21) gives Input1 = 33 \ 16 = 2 and Input2 = 33
                ' And 15 = 1. This reverses the encoder's 2 * 16 + 1.
                strSQLString += "Input2 = " & CheckData.CheckByte(ProductData(208) And 15, _
                                                                  CByte(drProductData.Item("Input2")), _
                                                                  ProductOption.Input2).ToString & ", "

                'F0B020   Input/ Output options high byte
                'Input3	       (ok)		(Binary value)          00209    ; OOOO      -                  ; postion  0,1 (4bits)
                'Input4        ok		(Binary value)          00209    ; -         OOOO               ; postion  4,5 (4bits)   

                strSQLString += "Input3 = " & CheckData.CheckByte(ProductData(209) \ 16, _
                                                                  CByte(drProductData.Item("Input3")), _
                                                                  ProductOption.Input3).ToString & ", "

                ' Input3 comes from the high nibble of 209 and Input4 from its low nibble.
                strSQLString += "Input4 = " & CheckData.CheckByte(ProductData(209) And 15, _
                                                                  CByte(drProductData.Item("Input4")), _
                                                                  ProductOption.Input4).ToString & ", "

                'F0B030   Input/ Output options high byte
                'Output1       (ok)		(Binary value)          00210    ; OOOO      -                  ; postion  0,1 (4bits)
                'Output2       (ok)		(Binary value)          00210    ; -         OOOO               ; postion  4,5 (4bits)
                strSQLString += "Output1 = " & CheckData.CheckByte(ProductData(210) \ 16, _
                                                                   CByte(drProductData.Item("Output1")), _
                                                                   ProductOption.Output1).ToString & ", "

                ' Output1 comes from the high nibble of 210 and Output2 from its low nibble.
                ' Output3 that follows is read from the high nibble of 211 only, matching the
                ' encoder, which leaves the low nibble 0.
                strSQLString += "Output2 = " & CheckData.CheckByte(ProductData(210) And 15, _
                                                                   CByte(drProductData.Item("Output2")), _
                                                                   ProductOption.Output2).ToString & ", "

                'F0B040  Output3 off time is held in the low byte of the Output3 value
                'Output3	      (ok)		(Binary value)          00211    ; -         OOOO               ; postion  4,5 (4bits)
                strSQLString += "Output3 = " & CheckData.CheckByte(ProductData(211) \ 16, _
                                                                   CByte(drProductData.Item("Output3")), _
                                                                    ProductOption.Output3).ToString & ", "


                'F0B750   Control button
                'bit0 = enable(1)/disable(0)
                'PrefCancelButton Y / n  	00212	;0000000O
                strSQLString += "PrefCancelButton = " & CheckData.CheckBoolean(((ProductData(212) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCancelButton")), _
                                                                             ProductOption.PrefCancelButton).ToString & ", "

                'F0B041   Exit time
                'PrefExitTime : 10-15-20 sec.(highest possible = 60 )
                'PrefExitTime  (ok)	(Binary value)          00213    ; OOOOOOOO         ; postion 0->7 (8bites)
                strSQLString += "PrefExitTime = " & CheckData.CheckByte(ProductData(213), _
                                                                        CByte(drProductData.Item("PrefExitTime")), _
                                                                            ProductOption.PrefExitTime).ToString & ", "

                'F0B042   Preset alarm time
                'PrefPreAlarmTime : 0,15,20 sec    (highest possible = 60 )
                'PrefPreAlarmTime  (ok)	(Binary value)          00214 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefPreAlarmTime = " & CheckData.CheckByte(ProductData(214), _
                                                                            CByte(drProductData.Item("PrefPreAlarmTime")), _
                                                                                ProductOption.PrefPreAlarmTime).ToString & ", "

                'F0B701  Alarm lockout  holdup
                'bit0=lockout disabled(0)/ enabled(1)
                'PrefLockout Y / n	00215	;0000000O
                strSQLString += "PrefLockout = " & CheckData.CheckBoolean(((ProductData(215) And 1) <> 0),
                                                                          CBool(drProductData.Item("PrefLockout")), _
                                                                            ProductOption.PrefLockout).ToString & ", "

                'F0B040   Supervision time
                'PrefSupervision : 30min, 2hours, 4hours, 8hours, 12 hours, 1day
                'PrefSupervision  (ok)	(Binary value)          00216 ; OOOOOOOO           ; postion 0->7 (8bites)
                strSQLString += "PrefSupervision = " & CheckData.CheckByte(ProductData(216), _
                                                                           CByte(drProductData.Item("PrefSupervision")), _
                                                                                ProductOption.PrefSupervision).ToString & ", "


                'F0B044   Overdue alarm time
                'PrefOverDueTimer : Immediate,2:30 mins, 5 mins, 10mins (default), 20 mins, 30 mins ( max) 
                'PrefOverDueTimer  (ok)	(Binary value)          00217 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefOverDueTimer = " & CheckData.CheckByte(ProductData(217), _
                                                                            CByte(drProductData.Item("PrefOverDueTimer")), _
                                                                            ProductOption.PrefOverDueTimer).ToString & ", "

                'F0B045   Inactivity time
                'PrefInactivityTimer : Never, 6, 12, 24, 48 hours,1 week(max) 
                'PrefInactivityTimer  (ok)	(Binary value)          00218 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefInactivityTimer = " & CheckData.CheckByte(ProductData(218), _
                                                                               CByte(drProductData.Item("PrefInactivityTimer")), _
                                                                                    ProductOption.PrefInactivityTimer).ToString & ", "

                '1 = Active when disarmed (normally off)
                'F0B706    Inactivity time
                'bit0 = 1 : Active when disarmed (normally off)
                'PrefInactivityRestore 0 / 1)	00219	;0000000O
                strSQLString += "PrefInactivityRestore = " & CheckData.CheckBoolean(((ProductData(219) And 1) <> 0), _
                                                                                    CBool(drProductData.Item("PrefInactivityRestore")), _
                                                                                    ProductOption.PrefInactivityRestore).ToString & ", "

                'F0B704    Quiet Mode
                'bit0 = 1 : Active in quiet mode
                '    PrefQuiet : Active in quiet mode ( 0 / 1)	00220	;0000000O
                strSQLString += "PrefQuiet = " & CheckData.CheckBoolean(((ProductData(220) And 1) <> 0), _
                                                                        CBool(drProductData.Item("PrefQuiet")), _
                                                                            ProductOption.PrefQuiet).ToString & ", "

                'F0B002   Answer on/off and land/mobile phones
                'PrefPhoneOption : 0 = Alternates (default), 1 = Priority to base, 2 = Priority ADSL
                'PrefPhoneOption  (ok)	(Binary value)          00221 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefPhoneOption = " & CheckData.CheckByte(ProductData(221), _
                                                                           CByte(drProductData.Item("PrefPhoneOption")), _
                                                                                ProductOption.PrefPhoneOption).ToString & ", "

                'F0B003    Answer Time limit
                'PrefAnswerCall : 3, 6 (default), 9  (max)
                'PrefAnswerCall  (ok)	(Binary value)          00222 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefAnswerCall = " & CheckData.CheckByte(ProductData(222), _
                                                                          CByte(drProductData.Item("PrefAnswerCall")), _
                                                                            ProductOption.PrefAnswerCall).ToString & ", "

                'F0B711    Callback 
                '1 = enabled (C1)
                'bit0 : (C1) callback enable										(0=disable, 1=enable)
                'bit1 : (C2) CID add code 112 to a current phone number 						(0=disable, 1=enable)
                'bit2 : (C3) CID add code 113 to a current phone number 						(0=disable, 1=enable)
                'bit3 : (C4) CID overwrite a current phone number with code 112						(0=disable, 1=enable)
                'bit4 : (C5) CID overwrite a current phone number with code 113						(0=disable, 1=enable)
                'bit5 : (C6) CID overwrite a current phone number							(0=disable, 1=enable)
                'bit6 : (C7) add last number dialled at a current phone number (mobile phones 0,3,4)	(0=disable, 1=enable)
                'bit7 : (C8) add CLIP number to a current phone number					(0=disable, 1=enable)
                'PrefCallbackC1 = 1	00235	;0000000O	;11111110
                strSQLString += "PrefCallbackC1 = " & CheckData.CheckBoolean(((ProductData(223) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC1")), _
                                                                             ProductOption.PrefCallbackC1).ToString & ", "

                'PrefCallbackC2 = 1	00236	;0000000O	;11111101
                strSQLString += "PrefCallbackC2 = " & CheckData.CheckBoolean(((ProductData(224) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC2")), _
                                                                             ProductOption.PrefCallbackC2).ToString & ", "

                'PrefCallbackC3 = 1	00237	;0000000O	;11111011
                strSQLString += "PrefCallbackC3 = " & CheckData.CheckBoolean(((ProductData(225) And 1) <> 0),
                                                                              CBool(drProductData.Item("PrefCallbackC3")), _
                                                                              ProductOption.PrefCallbackC3).ToString & ", "

                'PrefCallbackC4 = 1	00238	;0000000O	;11110111
                strSQLString += "PrefCallbackC4 = " & CheckData.CheckBoolean(((ProductData(226) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC4")), _
                                                                             ProductOption.PrefCallbackC4).ToString & ", "

                'PrefCallbackC5 = 1	00239	;0000000O	;11101111
                strSQLString += "PrefCallbackC5 = " & CheckData.CheckBoolean(((ProductData(227) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC5")), _
                                                                             ProductOption.PrefCallbackC5).ToString & ", "

                'PrefCallbackC6 = 1	00240	;0000000O	;11011111
                strSQLString += "PrefCallbackC6 = " & CheckData.CheckBoolean(((ProductData(228) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC6")), _
                                                                             ProductOption.PrefCallbackC6).ToString & ", "

                'PrefCallbackC7 = 1	00241	;0000000O	;10111111
                strSQLString += "PrefCallbackC7 = " & CheckData.CheckBoolean(((ProductData(229) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC7")), _
                                                                             ProductOption.PrefCallbackC7).ToString & ", "

                'PrefCallbackC8 = 0	00242	;0000000O	;01111111
                strSQLString += "PrefCallbackC8 = " & CheckData.CheckBoolean(((ProductData(230) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC8")), _
                                                                             ProductOption.PrefCallbackC8).ToString & ", "

                'F0B701  PABX tones
                'bit0= tones disabled(0)/enabled(1)
                'PrefPABXTones Y / n	00243	;0000000O
                strSQLString += "PrefPABXTones = " & CheckData.CheckBoolean(((ProductData(231) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefPABXTones")), _
                                                                             ProductOption.PrefPABXTones).ToString & ", "

                'F0B701  Number of rings
                '2 (default) - 9 rings
                'PrefRingsDetected  (ok)	(Binary value)          00244 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefRingsDetected = " & CheckData.CheckByte(ProductData(232), _
                                                                             CByte(drProductData.Item("PrefRingsDetected")), _
                                                                                   ProductOption.PrefRingsDetected).ToString & ", "

                'F0B000  Type of metering (country)
                'PrefCountry (Binary value)          00245 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefCountry = " & CheckData.CheckByte(ProductData(233), _
                                                                       CByte(drProductData.Item("PrefCountry")), _
                                                                            ProductOption.PrefCountry).ToString & ", "

                'F0B005  Upload/ downoad
                'PrefUpDownload 
                ' 0  Uploads in program (Load) mode only,DTMF disabled
                '      1  Uploads and DTMF Access
                '      2  Uploads in program (Load) mode only, DTMF enabled
                '      3  Uploads disabled, DTMF enabled   
                ' (Binary value)          00246 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefUpDownload = " & CheckData.CheckByte(ProductData(234), _
                                                                         CByte(drProductData.Item("PrefUpDownload")), _
                                                                             ProductOption.PrefUpDownload).ToString & ", "

                '
                'F0B033  System and Detector Batteries Voice Message
                'a0010110 = Send Log every 6 hours
                '
                'SystemVoiceMessageStartTime 00:00-06:00-12:00-18:00 default
                ' (Binary value)          00247 ; OOOOOOOO       ; postion 0->7 (8bites)
                strSQLString += "SystemVoiceMessageStartTime = " & CheckData.CheckByte(ProductData(235), _
                                                                                       CByte(drProductData.Item("SystemVoiceMessageStartTime")), _
                                                                                            ProductOption.SystemVoiceMessageStartTime).ToString & ", "

                '
                'F0B051
                '3,4,6,8,12,24h. default
                'SystemVoiceMessageFrequency
                ' (Binary value)          00248 ; OOOOOOOO        ; postion 0->7 (8bites)
                strSQLString += "SystemVoiceMessageFrequency = " & CheckData.CheckByte(ProductData(236), _
                                                                                       CByte(drProductData.Item("SystemVoiceMessageFrequency")), _
                                                                                            ProductOption.SystemVoiceMessageFrequency).ToString & ", "

                'Medical device properties
                'F0B052
                'Illuminated
                '0 = Never
                '1 = Only when AC OK(default)
                '2 = Only when AC failed
                '3 = Always
                ' (Binary value)          00249 ; OOOOOOOO        ; postion 0->7 (8bites)
                strSQLString += "SystemLightBrightness = " & CheckData.CheckByte(ProductData(237), _
                                                                                CByte(drProductData.Item("SystemLightBrightness")), _
                                                                                ProductOption.SystemLightBrightness).ToString & ", "

                'F0B753
                '1 = Automatically picks up the telephone line on ring detection to allow listening when there are band configurations
                'SystemEnableListen Y / n	00250	;0000000O
                strSQLString += "SystemEnableListen = " & CheckData.CheckBoolean(((ProductData(238) And 1) <> 0), _
                                                                                 CBool(drProductData.Item("SystemEnableListen")), _
                                                                                ProductOption.SystemEnableListen).ToString & ", "

                'F0B054
                ' Microphone sensitivity - this sets the reception value LINE IN
                'SystemMicrophoneSensitivity - Insensitive (0)/ Sensitive1 (1 - default)/Sensitive2 (2)/ Sensitive3 (3)
                '00251	(Binary value)   ; OOOOOOOO        ; postion 0->7 (8bites)
                strSQLString += "SystemMicrophoneSensitivity = " & CheckData.CheckByte(ProductData(239), _
                                                                                       CByte(drProductData.Item("SystemMicrophoneSensitivity")), _
                                                                                            ProductOption.SystemMicrophoneSensitivity).ToString & ", "

                'F0B055
                'Volume - this controls the speaker volume
                'SystemSpeakerVolume - Quietest(0)/Quiet(1)/Loud(2)/Loudest(3) default
                '00252	(Binary value)   ; OOOOOOOO        ; postion 0->7 (8bites)
                strSQLString += "SystemSpeakerVolume = " & CheckData.CheckByte(ProductData(240), _
                                                                               CByte(drProductData.Item("SystemSpeakerVolume")), _
                                                                                    ProductOption.SystemSpeakerVolume).ToString & ", "

                'F0B056
                'Communication level - this controls the level at which the device is connected to the line
                'SystemLineBalanceAttenuation - 31dB(0) default/ t(1)/ 15dB(2)
                '00253	(Binary value)   ; OOOOOOOO        ; postion 0->7 (8bites)
                strSQLString += "SystemLineBalanceAttenuation = " & CheckData.CheckByte(ProductData(241), _
                                                                                        CByte(drProductData.Item("SystemLineBalanceAttenuation")), _
                                                                                            ProductOption.SystemLineBalanceAttenuation).ToString & ", "

                'F0B057
                'SystemToneOutputLevel - this sets the level for tones transmitted to the telephone line
                'Tone output level -38dB(0) default/ t(1)/ t(2)
                '00254	(Binary value)   ; OOOOOOOO        ; postion 0->7 (8bites)
                strSQLString += "SystemLineToneOutputLevel = " & CheckData.CheckByte(ProductData(242), _
                                                                                     CByte(drProductData.Item("SystemLineToneOutputLevel")), _
                                                                                        ProductOption.SystemLineToneOutputLevel).ToString & ", "
                'F0B060
                'Ch0 - 7 = EMG.
                'Ch8 - 15 = Call
                'Ch16 = Package
                'In case Main Control System reports from EMG./Call.
                'ReportMainHelp 1-16 default = 0
                '00255                  ; OOOOOOOO              ; postion 0->7 (8bites)
                strSQLString += "ReportMainHelp = " & CheckData.CheckByte(ProductData(243), _
                                                                          CByte(drProductData.Item("ReportMainHelp")), _
                                                                                ProductOption.ReportMainHelp).ToString & ", "

                'F0B741
                'Report call to be sent 0=disabled 1=enabled
                'ReportCallSend -  Y/ n	00256	;0000000O
                strSQLString += "ReportCallSend = " & CheckData.CheckBoolean(((ProductData(244) And 1) <> 0), _
                                                                             CBool(drProductData.Item("ReportCallSend")), _
                                                                                ProductOption.ReportCallSend).ToString & ", "

                'F0B061
                'ReportNextTestCallTime 30Sec. (Binary value)  ; OOOOOOOO              ; postion 0->7 (8bites)
                '1 - 15
                '15 x ReportMainNextTestCallTime * Sec
                '00258
                'This just sets the TestCallTime for the next test call and not the overall TestCallTime
                'If changed to 120 and then changed back to 60 in the EEPROM, the test call will still be based on the 
                'previous value of 120.  Perhaps it is derived from the TestCallTime value.
                strSQLString += "ReportNextTestCallTime = " & CheckData.CheckByte(ProductData(245), _
                                                                                  CByte(drProductData.Item("ReportNextTestCallTime")), _
                                                                                  ProductOption.ReportNextTestCallTime).ToString & ", "

                'F0B042
                'Number of sec between calls e.g. 20sec ; default TestCallTime = 3 (60sec), 10 = 300sec
                '(Binary value)  ; OOOOOOOO              ; postion 0->7 (8bites)
                'Time between test calls - changing this value automatically sets the 00258 ReportNextTestCallTime.
                '00259
                strSQLString += "ReportTestCallTime = " & CheckData.CheckByte(ProductData(246), _
                                                                              CByte(drProductData.Item("ReportTestCallTime")), _
                                                                                    ProductOption.ReportTestCallTime).ToString & ", "

                'F0B743
                'Send Restore Codes 0=disabled 1=enabled
                'ReportRestores 0 / 1	00260	;0000000O 
                strSQLString += "ReportRestores = " & CheckData.CheckBoolean(((ProductData(247) And 1) <> 0), _
                                                                                    CBool(drProductData.Item("ReportRestores")), _
                                                                                    ProductOption.ReportRestores).ToString & ", "

                'F0B063
                'Send Abort message
                '0 = once only, 1 = every four hours, 2 = every 24 hours
                ' (Binary value)  ; OOOOOOOO              ; postion 0->7 (8bites)
                'ReportMainsFail 00261
                'Determines how Main Control System will send MAINS FAIL messages.
                strSQLString += "ReportMainsFail = " & CheckData.CheckByte(ProductData(248), _
                                                                           CByte(drProductData.Item("ReportMainsFail")), _
                                                                            ProductOption.ReportMainsFail).ToString & ", "

                'F0B744
                'Raize report (send code) on exit/entry 0=disabled 1=enabled
                'ReportOpenClose 0 / 1	00262	;0000000O
                strSQLString += "ReportOpenClose = " & CheckData.CheckBoolean(((ProductData(249) And 1) <> 0), _
                                                                     CBool(drProductData.Item("ReportOpenClose")), _
                                                                     ProductOption.ReportOpenClose).ToString & ", "

                'F0B064
                'Send Low Battery Message
                '0 = no message, 1 = Send messages when Main Battery is low, 2 = send messages from : Main battery + all devices 
                '3 = send messages from : all devices
                ' (Binary value)  ; OOOOOOOO              ; postion 0->7 (8bites)
                'ReportLowBattery 00263
                'Determines whether Main Control System reports a low battery
                strSQLString += "ReportLowBattery = " & CheckData.CheckByte(ProductData(250), _
                                                                            CByte(drProductData.Item("ReportLowBattery")), _
                                                                            ProductOption.ReportLowBattery).ToString & ", "

                'F0B745
                'If detector is not running on a Lockout Code
                'A message is sent every 24h even though Low Battery message is active.
                'bit0 : Abort Message Lockout Code 0=disabled 1=enabled
                'ReportLowBatteryDaily 0 / 1	00264	;0000000O
                strSQLString += "ReportLowBatteryDaily = " & CheckData.CheckBoolean(((ProductData(251) And 1) <> 0), _
                                                                                    CBool(drProductData.Item("ReportLowBatteryDaily")), _
                                                                                      ProductOption.ReportLowBatteryDaily).ToString & ", "

                'F71230
                'Doorbell Tune visible in the Main.
                'F71231
                '7 = D07 default
                'F00100 Doorbell Tempo
                'ReportMainMenuItem1 1(1)
                '' (Binary value)  ; OOOOOOOO              ; postion 0->7 (8bites)
                '00265
                strSQLString += "DoorbellTuneTempo1 = " & CheckData.CheckByte(ProductData(252), _
                                                                             CByte(drProductData.Item("DoorbellTuneTempo1")), _
                                                                             ProductOption.DoorbellTempo1).ToString & ", "

                ' The tempos at 278 and 304 sit 26 bytes after 252, one per doorbell record, and
                ' match the encoder.
                strSQLString += "DoorbellTuneTempo2 = " & CheckData.CheckByte(ProductData(278), _
                                                                             CByte(drProductData.Item("DoorbellTuneTempo2")), _
                                                                             ProductOption.DoorbellTempo2).ToString & ", "

                strSQLString += "DoorbellTuneTempo3 = " & CheckData.CheckByte(ProductData(304), _
                                                                             CByte(drProductData.Item("DoorbellTuneTempo3")), _
                                                                             ProductOption.DoorbellTempo3).ToString & ", "

                'ReportMainMenuItem2 00F
                'ReportMainMenuItem3 0
                '00h = 127d = GeeDooo
                '0Fh = 15d = - Short sound
                '00h = 0d = Doorbell ON
                ' (String value)     ; CCCCCCCCCCCCCCCCCCCCCCCCCC ; postion 0->25 (26chr)
                '00266 - 00291
                'Ch - Only changes in the Main 
                strSQLString += "DoorbellTune1 = '" & SQLText(CheckData.CheckString(DataConversion.getTuneString(ProductData, 253, 50), _
                                                                            CStr(drProductData.Item("DoorbellTune1")), _
                                                                            ProductOption.DoorbellTune1)) & "', "

                ' The tunes are read from 279 and 305, one byte after their tempos.
                strSQLString += "DoorbellTune2 = '" & SQLText(CheckData.CheckString(DataConversion.getTuneString(ProductData, 279, 50), _
                                                                            CStr(drProductData.Item("DoorbellTune2")), _
                                                                            ProductOption.DoorbellTune2)) & "', "

                ' DoorbellTune3 is the last column and ends without the ", " that every earlier
                ' field adds. A field appended after it must add that separator, or the UPDATE
                ' statement breaks.
                strSQLString += "DoorbellTune3 = '" & SQLText(CheckData.CheckString(DataConversion.getTuneString(ProductData, 305, 50), _
                                                                            CStr(drProductData.Item("DoorbellTune3")), _
                                                                            ProductOption.DoorbellTune3)) & "'"

                strSQLString += " WHERE CustomerID = " & strCustomerID

                strSQL.Add(strSQLString)

            Else

                'No records, add the records
                Abort = True

            End If

            ' When no row was found, strSQL is still empty here. Abort is already True, so the
            ' failure message is shown whatever this call returns.
            If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL) Then Abort = True

            If Abort Then Call MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")

        Catch ex As Exception

            ' Reached on a missing column, a DBNull value or a buffer shorter than the offsets.
            ' Unless the failure came from ExecuteSQLUpdateStatement itself, nothing has been
            ' executed at this point.
            Call MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")

        End Try
    End Sub

    ''' <summary>
    ''' Same as the V1 decoder with every offset from the account number onward moved up by 20. The
    ''' highest direct index is 324. Customer and model come from the global cCustomer.
    ''' </summary>
    Private Sub DecodeProgramDataV13(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        '##########################################################################################################################################################
        '   DecodeProgramData decodes the program data F00000 from the product to the fields in the database
        '
        '   Takes the F00000 data from the processing buffer and writes it to the appropriate fields in the
        '   database
        '
        '   Dimensions: cCustomer : cCustomer (allocate if not already allocated and clear the data)
        '               ProductData() as Byte the data array which contains the program data
        '
        '   Initial Date: 25/01/05
        '
        '############################################################################################################################################################

        Dim strSQLString As String
        Dim ProductTable As New DataTable
        Dim drProductData As DataRow
        Dim strSQL As New List(Of String)
        ' Abort is set when no row exists or the update fails, and then one failure message is
        ' shown.
        Dim Abort As Boolean

        'Reset the data changed flags (used on uploading so that if the data is loaded straight away the
        'Save data function will need to write only those changes which may be made on the forms
        Call CheckData.ResetItemsChanged(ProductOption.NumberOfItems)

        'Declare a local variable for the customer ID
        Dim strCustomerID As String
        strCustomerID = Globals.cCustomer.CustomerID.ToString

        ' The same rules as the V1 decoder apply. Flags use bit0 only, numeric fields are written
        ' unquoted, and quoted text goes through SQLText.
        Try

            'The product data is not stored on the database until the download is invoked
            'Write from the EEPROM data to the appropriate fields in the panel table
            strSQLString = "SELECT * from tblMelnoLixMedi WHERE CustomerID = " & strCustomerID

            'Get all the records in the table by the CustomerID field
            If clsDatabase.FillDataTable(ProductTable, strSQLString) Then

                'Should only be one row (1st row contains the data)
                drProductData = ProductTable.Rows(0)

                'There is data in the tblMelnoLixMedi database so update it
                strSQLString = "UPDATE tblMelnoLixMedi SET "

                '01110 = Phone Number 1
                strSQLString += "Phone1 = '" & SQLText(CheckData.CheckString(DataConversion.getPhoneNoString(ProductData, 1, 15 + 15), _
                                                                    CStr(drProductData.Item("Phone1")), _
                                                                      ProductOption.PhoneNumber1)) & "', "

                '01120 = Phone Number 2
                strSQLString += "Phone2 = '" & SQLText(CheckData.CheckString(DataConversion.getPhoneNoString(ProductData, 16, 15 + 15), _
                                                          CStr(drProductData.Item("Phone2")), _
                                                            ProductOption.PhoneNumber2)) & "', "


                '01130 = Phone Number 3
                strSQLString += "Phone3 = '" & SQLText(CheckData.CheckString(DataConversion.getPhoneNoString(ProductData, 31, 15 + 15), _
                                                                    CStr(drProductData.Item("Phone3")), _
                                                                     ProductOption.PhoneNumber3)) & "', "


                '01140 = Phone Number 4
                strSQLString += "Phone4 = '" & SQLText(CheckData.CheckString(DataConversion.getPhoneNoString(ProductData, 46, 15 + 15), _
                                                            CStr(drProductData.Item("Phone4")), _
                                                                  ProductOption.PhoneNumber4)) & "', "

                Dim Hexadecimal As Boolean
                Dim NumberOfHexDigits As Byte

                ' Same choice as in V1: MelnoLixBritishDTMF reads 12 digits with Hexadecimal
                ' False, and every other model reads 4 with Hexadecimal True, starting at 61.
                If cCustomer.ProductModel = LorroTix.ProductModels.MelnoLixBritishDTMF Then
                    'The British DTMF product records the account number as four hexadecimal digits.
                    'The Client Account Number (when used) is not displayed or compared with the one stored in the database
                    Hexadecimal = False
                    NumberOfHexDigits = 12

                Else
                    'This is one of the "new type" overseas products.  The aim is to get the NCE to update their
                    'non-privtae DTMF devices with a precoded Client Account Number.  The QR will also be displayed,
                    'whether privately or by NCE coding, as four hex digits.
                    'When privately coded, the 12 digits recorded on the product will only hold the first 8 characters of
                    'the Client Account Number in In BCD format.  The other 4 digits should be 0F.  The Client Account
                    'Number (when used) must be displayed and compared with the one stored in the database
                    Hexadecimal = True
                    NumberOfHexDigits = 4
                End If

                '01210 = Client Account Number
                strSQLString += "PrefClientAccountNumber = '" & SQLText(CheckData.CheckString( _
                                                            DataConversion.getZensaVioClientAccountNumberString(ProductData, _
                                                                    61, _
                                                                    NumberOfHexDigits, _
                                                                    Hexadecimal), _
                                                            CStr(drProductData.Item("PrefClientAccountNumber")), _
                                                                ProductOption.PrefClientAccountNumber)) & "', "

                Dim strDataField As String

                Dim i As Integer
                Dim strData As String

                'Issue 150
                'The following options are contained in the F00600 command.  The data from the following EEPROM registers are
                'stored in the ProductData array which has been extracted from the F00600 command:
                '   00048   RadioKey1IDCode
                '   00049   RadioKey2IDCode
                '   00050   RadioKey3IDCode
                '   00051   RadioKey4IDCode
                '   00052   RadioKey5IDCode
                '   00053   RadioKey6IDCode
                '   00054   RadioKey7IDCode
                '   00055   RadioKey8IDCode
                '   00064   RadioDetector1IDCode
                '   00065   RadioDetector2IDCode
                '   00066   RadioDetector3IDCode
                '   00067   RadioDetector4IDCode
                '   00068   RadioDetector5IDCode
                '   00069   RadioDetector6IDCode
                '   00070   RadioDetector7IDCode
                '   00071   RadioDetector8IDCode
                '   00080   RadioKey1Type
                '   00081   RadioKey2Type
                '   00082   RadioKey3Type
                '   00083   RadioKey4Type
                '   00084   RadioKey5Type
                '   00085   RadioKey6Type
                '   00086   RadioKey7Type
                '   00087   RadioKey8Type
                '   00096   RadioKey1Option
                '   00097   RadioKey2Option
                '   00098   RadioKey3Option
                '   00099   RadioKey4Option
                '   00100   RadioKey5Option
                '   00101   RadioKey6Option
                '   00102   RadioKey7Option
                '   00103   RadioKey8Option
                '   00088   RadioDetector1Type
                '   00089   RadioDetector2Type
                '   00090   RadioDetector3Type
                '   00091   RadioDetector4Type
                '   00092   RadioDetector5Type
                '   00093   RadioDetector6Type
                '   00094   RadioDetector7Type
                '   00095   RadioDetector8Type
                '   00104   RadioDetector1Option
                '   00105   RadioDetector2Option
                '   00106   RadioDetector3Option
                '   00107   RadioDetector4Option
                '   00108   RadioDetector5Option
                '   00109   RadioDetector6Option
                '   00110   RadioDetector7Option
                '   00111   RadioDetector8Option
                '
                'Radio Devices
                '00600
                For i = 1 To 8

                    'RadioKey1IDCode  Range 00030 to 00037
                    strDataField = "RadioKey" & i & "IDCode"
                    ' These are the V1 offsets plus 20: key IDs 68 to 83, detector IDs 84 to 99,
                    ' key types 100 to 107, detector types 108 to 115, key options 116 to 123 and
                    ' detector options 124 to 131. The same enum arithmetic applies, so i = 3
                    ' still maps to RadioKey3IDCode (60).
                    strData = DataConversion.getBinaryString(ProductData, 68 + ((i - 1) * 2), 2)
                    If strData = "0000000000000000" Then strData = ""
                    strSQLString += strDataField & " = '" & _
                                    CheckData.CheckString(strData, _
                                                                CStr(drProductData.Item(strDataField)), _
                                                                    ProductOption.RadioKey1IDCode + (i - 1)) & "', "

                    'RadioDetector1IDCode range 00038 to 00045
                    strDataField = "RadioDetector" & i & "IDCode"
                    strData = DataConversion.getBinaryString(ProductData, 84 + ((i - 1) * 2), 2)
                    If strData = "0000000000000000" Then strData = ""
                    strSQLString += strDataField & " = '" & _
                                    CheckData.CheckString(strData, _
                                                                CStr(drProductData.Item(strDataField)), _
                                                                ProductOption.RadioDetector1IDCode + (i - 1)) & "', "


                    'RadioKey1Type range 00046 to 00053
                    strDataField = "RadioKey" & i & "Type"
                    strSQLString += strDataField & " = " & _
                                    CheckData.CheckByte(ProductData(100 + (i - 1)), _
                                                                CByte(drProductData.Item(strDataField)), _
                                                                ProductOption.RadioKey1Type + (i - 1)).ToString & ", "

                    'RadioDetector1Type range 00046 to 00053
                    strDataField = "RadioDetector" & i & "Type"
                    strSQLString += strDataField & " = " & _
                                    CheckData.CheckByte(ProductData(108 + (i - 1)), _
                                                                CByte(drProductData.Item(strDataField)), _
                                                                ProductOption.RadioDetector1Type + (i - 1)).ToString & ", "

                    'RadioKey1Option range 00046 to 00053
                    strDataField = "RadioKey" & i & "Option"
                    strSQLString += strDataField & " = " & _
                                    CheckData.CheckByte(ProductData(116 + (i - 1)), _
                                                                CByte(drProductData.Item(strDataField)), _
                                                                ProductOption.RadioKey1Option + (i - 1)).ToString & ", "

                    'RadioDetector1Option range 00046 to 00053
                    strDataField = "RadioDetector" & i & "Option"
                    strSQLString += strDataField & " = " & _
                                    CheckData.CheckByte(ProductData(124 + (i - 1)), _
                                        CByte(drProductData.Item(strDataField)), _
                                            ProductOption.RadioDetector1Option + (i - 1)).ToString & ", "


                Next i


                'F0B010   Input/ Output options high byte
                'Input1        (ok)		(Binary value)          00208    ; OOOO      -                  ; postion  0,1 (4bits)
                'Input2        ok		(Binary value)          00208    ; -         OOOO               ; postion  4,5 (4bits)
                strSQLString += "Input1 = " & CheckData.CheckByte(ProductData(228) \ 16, _
                                                                  CByte(drProductData.Item("Input1")), _
                                                                  ProductOption.Input1).ToString & ", "

                ' Every field from here on sits 20 bytes above its V1 position. The input and
                ' output nibbles are at 228 to 231, while the register numbers in the notes above
                ' are the V1 positions. Input2 is the low nibble of 228, so 33 gives 1.
                strSQLString += "Input2 = " & CheckData.CheckByte(ProductData(228) And 15, _
                                                                  CByte(drProductData.Item("Input2")), _
                                                                  ProductOption.Input2).ToString & ", "

                'F0B020   Input/ Output options high byte
                'Input3	       (ok)		(Binary value)          00209    ; OOOO      -                  ; postion  0,1 (4bits)
                'Input4        ok		(Binary value)          00209    ; -         OOOO               ; postion  4,5 (4bits)   

                strSQLString += "Input3 = " & CheckData.CheckByte(ProductData(229) \ 16, _
                                                                  CByte(drProductData.Item("Input3")), _
                                                                  ProductOption.Input3).ToString & ", "

                ' Input3 comes from the high nibble of 229 and Input4 from its low nibble.
                strSQLString += "Input4 = " & CheckData.CheckByte(ProductData(229) And 15, _
                                                                  CByte(drProductData.Item("Input4")), _
                                                                  ProductOption.Input4).ToString & ", "

                'F0B030   Input/ Output options high byte
                'Output1       (ok)		(Binary value)          00210    ; OOOO      -                  ; postion  0,1 (4bits)
                'Output2       (ok)		(Binary value)          00210    ; -         OOOO               ; postion  4,5 (4bits)
                strSQLString += "Output1 = " & CheckData.CheckByte(ProductData(230) \ 16, _
                                                                   CByte(drProductData.Item("Output1")), _
                                                                   ProductOption.Output1).ToString & ", "

                ' Output1 and Output2 are the nibbles of 230. Output3 follows from the high nibble
                ' of 231.
                strSQLString += "Output2 = " & CheckData.CheckByte(ProductData(230) And 15, _
                                                                   CByte(drProductData.Item("Output2")), _
                                                                   ProductOption.Output2).ToString & ", "

                'F0B040  Output3 off time is held in the low byte of the Output3 value
                'Output3	      (ok)		(Binary value)          00211    ; -         OOOO               ; postion  4,5 (4bits)
                strSQLString += "Output3 = " & CheckData.CheckByte(ProductData(231) \ 16, _
                                                                   CByte(drProductData.Item("Output3")), _
                                                                    ProductOption.Output3).ToString & ", "


                'F0B750   Control button
                'bit0 = enable(1)/disable(0)
                'PrefCancelButton Y / n  	00212	;0000000O
                strSQLString += "PrefCancelButton = " & CheckData.CheckBoolean(((ProductData(232) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCancelButton")), _
                                                                             ProductOption.PrefCancelButton).ToString & ", "

                'F0B041   Exit time
                'PrefExitTime : 10-15-20 sec.(highest possible = 60 )
                'PrefExitTime  (ok)	(Binary value)          00213    ; OOOOOOOO         ; postion 0->7 (8bites)
                strSQLString += "PrefExitTime = " & CheckData.CheckByte(ProductData(233), _
                                                                        CByte(drProductData.Item("PrefExitTime")), _
                                                                            ProductOption.PrefExitTime).ToString & ", "

                'F0B042   Preset alarm time
                'PrefPreAlarmTime : 0,15,20 sec    (highest possible = 60 )
                'PrefPreAlarmTime  (ok)	(Binary value)          00214 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefPreAlarmTime = " & CheckData.CheckByte(ProductData(234), _
                                                                            CByte(drProductData.Item("PrefPreAlarmTime")), _
                                                                                ProductOption.PrefPreAlarmTime).ToString & ", "

                'F0B701  Alarm lockout  holdup
                'bit0=lockout disabled(0)/ enabled(1)
                'PrefLockout Y / n	00215	;0000000O
                strSQLString += "PrefLockout = " & CheckData.CheckBoolean(((ProductData(235) And 1) <> 0),
                                                                          CBool(drProductData.Item("PrefLockout")), _
                                                                            ProductOption.PrefLockout).ToString & ", "

                'F0B040   Supervision time
                'PrefSupervision : 30min, 2hours, 4hours, 8hours, 12 hours, 1day
                'PrefSupervision  (ok)	(Binary value)          00216 ; OOOOOOOO           ; postion 0->7 (8bites)
                strSQLString += "PrefSupervision = " & CheckData.CheckByte(ProductData(236), _
                                                                           CByte(drProductData.Item("PrefSupervision")), _
                                                                                ProductOption.PrefSupervision).ToString & ", "


                'F0B044   Overdue alarm time
                'PrefOverDueTimer : Immediate,2:30 mins, 5 mins, 10mins (default), 20 mins, 30 mins ( max) 
                'PrefOverDueTimer  (ok)	(Binary value)          00217 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefOverDueTimer = " & CheckData.CheckByte(ProductData(237), _
                                                                            CByte(drProductData.Item("PrefOverDueTimer")), _
                                                                            ProductOption.PrefOverDueTimer).ToString & ", "

                'F0B045   Inactivity time
                'PrefInactivityTimer : Never, 6, 12, 24, 48 hours,1 week(max) 
                'PrefInactivityTimer  (ok)	(Binary value)          00218 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefInactivityTimer = " & CheckData.CheckByte(ProductData(238), _
                                                                               CByte(drProductData.Item("PrefInactivityTimer")), _
                                                                                    ProductOption.PrefInactivityTimer).ToString & ", "

                '1 = Active when disarmed (normally off)
                'F0B706    Inactivity time
                'bit0 = 1 : Active when disarmed (normally off)
                'PrefInactivityRestore 0 / 1)	00219	;0000000O
                strSQLString += "PrefInactivityRestore = " & CheckData.CheckBoolean(((ProductData(239) And 1) <> 0), _
                                                                                    CBool(drProductData.Item("PrefInactivityRestore")), _
                                                                                    ProductOption.PrefInactivityRestore).ToString & ", "

                'F0B704    Quiet Mode
                'bit0 = 1 : Active in quiet mode
                '    PrefQuiet : Active in quiet mode ( 0 / 1)	00220	;0000000O
                strSQLString += "PrefQuiet = " & CheckData.CheckBoolean(((ProductData(240) And 1) <> 0), _
                                                                        CBool(drProductData.Item("PrefQuiet")), _
                                                                            ProductOption.PrefQuiet).ToString & ", "

                'F0B002   Answer on/off and land/mobile phones
                'PrefPhoneOption : 0 = Alternates (default), 1 = Priority to base, 2 = Priority ADSL
                'PrefPhoneOption  (ok)	(Binary value)          00221 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefPhoneOption = " & CheckData.CheckByte(ProductData(241), _
                                                                           CByte(drProductData.Item("PrefPhoneOption")), _
                                                                                ProductOption.PrefPhoneOption).ToString & ", "

                'F0B003    Answer Time limit
                'PrefAnswerCall : 3, 6 (default), 9  (max)
                'PrefAnswerCall  (ok)	(Binary value)          00222 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefAnswerCall = " & CheckData.CheckByte(ProductData(242), _
                                                                          CByte(drProductData.Item("PrefAnswerCall")), _
                                                                            ProductOption.PrefAnswerCall).ToString & ", "

                'F0B711    Callback 
                '1 = enabled (C1)
                'bit0 : (C1) callback enable										(0=disable, 1=enable)
                'bit1 : (C2) CID add code 112 to a current phone number 						(0=disable, 1=enable)
                'bit2 : (C3) CID add code 113 to a current phone number 						(0=disable, 1=enable)
                'bit3 : (C4) CID overwrite a current phone number with code 112						(0=disable, 1=enable)
                'bit4 : (C5) CID overwrite a current phone number with code 113						(0=disable, 1=enable)
                'bit5 : (C6) CID overwrite a current phone number							(0=disable, 1=enable)
                'bit6 : (C7) add last number dialled at a current phone number (mobile phones 0,3,4)	(0=disable, 1=enable)
                'bit7 : (C8) add CLIP number to a current phone number					(0=disable, 1=enable)
                'PrefCallbackC1 = 1	00235	;0000000O	;11111110
                strSQLString += "PrefCallbackC1 = " & CheckData.CheckBoolean(((ProductData(243) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC1")), _
                                                                             ProductOption.PrefCallbackC1).ToString & ", "

                'PrefCallbackC2 = 1	00236	;0000000O	;11111101
                strSQLString += "PrefCallbackC2 = " & CheckData.CheckBoolean(((ProductData(244) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC2")), _
                                                                             ProductOption.PrefCallbackC2).ToString & ", "

                'PrefCallbackC3 = 1	00237	;0000000O	;11111011
                strSQLString += "PrefCallbackC3 = " & CheckData.CheckBoolean(((ProductData(245) And 1) <> 0),
                                                                              CBool(drProductData.Item("PrefCallbackC3")), _
                                                                              ProductOption.PrefCallbackC3).ToString & ", "

                'PrefCallbackC4 = 1	00238	;0000000O	;11110111
                strSQLString += "PrefCallbackC4 = " & CheckData.CheckBoolean(((ProductData(246) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC4")), _
                                                                             ProductOption.PrefCallbackC4).ToString & ", "

                'PrefCallbackC5 = 1	00239	;0000000O	;11101111
                strSQLString += "PrefCallbackC5 = " & CheckData.CheckBoolean(((ProductData(247) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC5")), _
                                                                             ProductOption.PrefCallbackC5).ToString & ", "

                'PrefCallbackC6 = 1	00240	;0000000O	;11011111
                strSQLString += "PrefCallbackC6 = " & CheckData.CheckBoolean(((ProductData(248) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC6")), _
                                                                             ProductOption.PrefCallbackC6).ToString & ", "

                'PrefCallbackC7 = 1	00241	;0000000O	;10111111
                strSQLString += "PrefCallbackC7 = " & CheckData.CheckBoolean(((ProductData(249) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC7")), _
                                                                             ProductOption.PrefCallbackC7).ToString & ", "

                'PrefCallbackC8 = 0	00242	;0000000O	;01111111
                strSQLString += "PrefCallbackC8 = " & CheckData.CheckBoolean(((ProductData(250) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefCallbackC8")), _
                                                                             ProductOption.PrefCallbackC8).ToString & ", "

                'F0B701  PABX tones
                'bit0= tones disabled(0)/enabled(1)
                'PrefPABXTones Y / n	00243	;0000000O
                strSQLString += "PrefPABXTones = " & CheckData.CheckBoolean(((ProductData(251) And 1) <> 0), _
                                                                             CBool(drProductData.Item("PrefPABXTones")), _
                                                                             ProductOption.PrefPABXTones).ToString & ", "

                'F0B701  Number of rings
                '2 (default) - 9 rings
                'PrefRingsDetected  (ok)	(Binary value)          00244 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefRingsDetected = " & CheckData.CheckByte(ProductData(252), _
                                                                             CByte(drProductData.Item("PrefRingsDetected")), _
                                                                                   ProductOption.PrefRingsDetected).ToString & ", "

                'F0B000  Type of metering (country)
                'PrefCountry (Binary value)          00245 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefCountry = " & CheckData.CheckByte(ProductData(253), _
                                                                       CByte(drProductData.Item("PrefCountry")), _
                                                                            ProductOption.PrefCountry).ToString & ", "

                'F0B005  Upload/ downoad
                'PrefUpDownload 
                ' 0  Uploads in program (Load) mode only,DTMF disabled
                '      1  Uploads and DTMF Access
                '      2  Uploads in program (Load) mode only, DTMF enabled
                '      3  Uploads disabled, DTMF enabled   
                ' (Binary value)          00246 ; OOOOOOOO          ; postion 0->7 (8bites)
                strSQLString += "PrefUpDownload = " & CheckData.CheckByte(ProductData(254), _
                                                                         CByte(drProductData.Item("PrefUpDownload")), _
                                                                             ProductOption.PrefUpDownload).ToString & ", "

                '
                'F0B033  System and Detector Batteries Voice Message
                'a0010110 = Send Log every 6 hours
                '
                'SystemVoiceMessageStartTime 00:00-06:00-12:00-18:00 default
                ' (Binary value)          00247 ; OOOOOOOO       ; postion 0->7 (8bites)
                strSQLString += "SystemVoiceMessageStartTime = " & CheckData.CheckByte(ProductData(255), _
                                                                                       CByte(drProductData.Item("SystemVoiceMessageStartTime")), _
                                                                                            ProductOption.SystemVoiceMessageStartTime).ToString & ", "

                '
                'F0B051
                '3,4,6,8,12,24h. default
                'SystemVoiceMessageFrequency
                ' (Binary value)          00248 ; OOOOOOOO        ; postion 0->7 (8bites)
                strSQLString += "SystemVoiceMessageFrequency = " & CheckData.CheckByte(ProductData(256), _
                                                                                       CByte(drProductData.Item("SystemVoiceMessageFrequency")), _
                                                                                            ProductOption.SystemVoiceMessageFrequency).ToString & ", "

                'Medical device properties
                'F0B052
                'Illuminated
                '0 = Never
                '1 = Only when AC OK(default)
                '2 = Only when AC failed
                '3 = Always
                ' (Binary value)          00249 ; OOOOOOOO        ; postion 0->7 (8bites)
                strSQLString += "SystemLightBrightness = " & CheckData.CheckByte(ProductData(257), _
                                                                                CByte(drProductData.Item("SystemLightBrightness")), _
                                                                                ProductOption.SystemLightBrightness).ToString & ", "

                'F0B753
                '1 = Automatically picks up the telephone line on ring detection to allow listening when there are band configurations
                'SystemEnableListen Y / n	00250	;0000000O
                strSQLString += "SystemEnableListen = " & CheckData.CheckBoolean(((ProductData(258) And 1) <> 0), _
                                                                                 CBool(drProductData.Item("SystemEnableListen")), _
                                                                                ProductOption.SystemEnableListen).ToString & ", "

                'F0B054
                ' Microphone sensitivity - this sets the reception value LINE IN
                'SystemMicrophoneSensitivity - Insensitive (0)/ Sensitive1 (1 - default)/Sensitive2 (2)/ Sensitive3 (3)
                '00251	(Binary value)   ; OOOOOOOO        ; postion 0->7 (8bites)
                strSQLString += "SystemMicrophoneSensitivity = " & CheckData.CheckByte(ProductData(259), _
                                                                                       CByte(drProductData.Item("SystemMicrophoneSensitivity")), _
                                                                                            ProductOption.SystemMicrophoneSensitivity).ToString & ", "

                'F0B055
                'Volume - this controls the speaker volume
                'SystemSpeakerVolume - Quietest(0)/Quiet(1)/Loud(2)/Loudest(3) default
                '00252	(Binary value)   ; OOOOOOOO        ; postion 0->7 (8bites)
                strSQLString += "SystemSpeakerVolume = " & CheckData.CheckByte(ProductData(260), _
                                                                               CByte(drProductData.Item("SystemSpeakerVolume")), _
                                                                                    ProductOption.SystemSpeakerVolume).ToString & ", "

                'F0B056
                'Communication level - this controls the level at which the device is connected to the line
                'SystemLineBalanceAttenuation - 31dB(0) default/ t(1)/ 15dB(2)
                '00253	(Binary value)   ; OOOOOOOO        ; postion 0->7 (8bites)
                strSQLString += "SystemLineBalanceAttenuation = " & CheckData.CheckByte(ProductData(261), _
                                                                                        CByte(drProductData.Item("SystemLineBalanceAttenuation")), _
                                                                                            ProductOption.SystemLineBalanceAttenuation).ToString & ", "

                'F0B057
                'SystemToneOutputLevel - this sets the level for tones transmitted to the telephone line
                'Tone output level -38dB(0) default/ t(1)/ t(2)
                '00254	(Binary value)   ; OOOOOOOO        ; postion 0->7 (8bites)
                strSQLString += "SystemLineToneOutputLevel = " & CheckData.CheckByte(ProductData(262), _
                                                                                     CByte(drProductData.Item("SystemLineToneOutputLevel")), _
                                                                                        ProductOption.SystemLineToneOutputLevel).ToString & ", "
                'F0B060
                'Ch0 - 7 = EMG.
                'Ch8 - 15 = Call
                'Ch16 = Package
                'In case Main Control System reports from EMG./Call.
                'ReportMainHelp 1-16 default = 0
                '00255                  ; OOOOOOOO              ; postion 0->7 (8bites)
                strSQLString += "ReportMainHelp = " & CheckData.CheckByte(ProductData(263), _
                                                                          CByte(drProductData.Item("ReportMainHelp")), _
                                                                                ProductOption.ReportMainHelp).ToString & ", "

                'F0B741
                'Report call to be sent 0=disabled 1=enabled
                'ReportCallSend -  Y/ n	00256	;0000000O
                strSQLString += "ReportCallSend = " & CheckData.CheckBoolean(((ProductData(264) And 1) <> 0), _
                                                                             CBool(drProductData.Item("ReportCallSend")), _
                                                                                ProductOption.ReportCallSend).ToString & ", "

                'F0B061
                'ReportNextTestCallTime 30Sec. (Binary value)  ; OOOOOOOO              ; postion 0->7 (8bites)
                '1 - 15
                '15 x ReportMainNextTestCallTime * Sec
                '00258
                'This just sets the TestCallTime for the next test call and not the overall TestCallTime
                'If changed to 120 and then changed back to 60 in the EEPROM, the test call will still be based on the 
                'previous value of 120.  Perhaps it is derived from the TestCallTime value.
                strSQLString += "ReportNextTestCallTime = " & CheckData.CheckByte(ProductData(265), _
                                                                                  CByte(drProductData.Item("ReportNextTestCallTime")), _
                                                                                  ProductOption.ReportNextTestCallTime).ToString & ", "

                'F0B042
                'Number of sec between calls e.g. 20sec ; default TestCallTime = 3 (60sec), 10 = 300sec
                '(Binary value)  ; OOOOOOOO              ; postion 0->7 (8bites)
                'Time between test calls - changing this value automatically sets the 00258 ReportNextTestCallTime.
                '00259
                strSQLString += "ReportTestCallTime = " & CheckData.CheckByte(ProductData(266), _
                                                                              CByte(drProductData.Item("ReportTestCallTime")), _
                                                                                    ProductOption.ReportTestCallTime).ToString & ", "

                'F0B743
                'Send Restore Codes 0=disabled 1=enabled
                'ReportRestores 0 / 1	00260	;0000000O 
                strSQLString += "ReportRestores = " & CheckData.CheckBoolean(((ProductData(267) And 1) <> 0), _
                                                                                    CBool(drProductData.Item("ReportRestores")), _
                                                                                    ProductOption.ReportRestores).ToString & ", "

                'F0B063
                'Send Abort message
                '0 = once only, 1 = every four hours, 2 = every 24 hours
                ' (Binary value)  ; OOOOOOOO              ; postion 0->7 (8bites)
                'ReportMainsFail 00261
                'Determines how Main Control System will send MAINS FAIL messages.
                strSQLString += "ReportMainsFail = " & CheckData.CheckByte(ProductData(268), _
                                                                           CByte(drProductData.Item("ReportMainsFail")), _
                                                                            ProductOption.ReportMainsFail).ToString & ", "

                'F0B744
                'Raize report (send code) on exit/entry 0=disabled 1=enabled
                'ReportOpenClose 0 / 1	00262	;0000000O
                strSQLString += "ReportOpenClose = " & CheckData.CheckBoolean(((ProductData(269) And 1) <> 0), _
                                                                     CBool(drProductData.Item("ReportOpenClose")), _
                                                                     ProductOption.ReportOpenClose).ToString & ", "

                'F0B064
                'Send Low Battery Message
                '0 = no message, 1 = Send messages when Main Battery is low, 2 = send messages from : Main battery + all devices 
                '3 = send messages from : all devices
                ' (Binary value)  ; OOOOOOOO              ; postion 0->7 (8bites)
                'ReportLowBattery 00263
                'Determines whether Main Control System reports a low battery
                strSQLString += "ReportLowBattery = " & CheckData.CheckByte(ProductData(270), _
                                                                            CByte(drProductData.Item("ReportLowBattery")), _
                                                                            ProductOption.ReportLowBattery).ToString & ", "

                'F0B745
                'If detector is not running on a Lockout Code
                'A message is sent every 24h even though Low Battery message is active.
                'bit0 : Abort Message Lockout Code 0=disabled 1=enabled
                'ReportLowBatteryDaily 0 / 1	00264	;0000000O
                strSQLString += "ReportLowBatteryDaily = " & CheckData.CheckBoolean(((ProductData(271) And 1) <> 0), _
                                                                                    CBool(drProductData.Item("ReportLowBatteryDaily")), _
                                                                                      ProductOption.ReportLowBatteryDaily).ToString & ", "

                'F71230
                'Doorbell Tune visible in the Main.
                'F71231
                '7 = D07 default
                'F00100 Doorbell Tempo
                'ReportMainMenuItem1 1(1)
                '' (Binary value)  ; OOOOOOOO              ; postion 0->7 (8bites)
                '00265
                strSQLString += "DoorbellTuneTempo1 = " & CheckData.CheckByte(ProductData(272), _
                                                                             CByte(drProductData.Item("DoorbellTuneTempo1")), _
                                                                             ProductOption.DoorbellTempo1).ToString & ", "

                ' The V13 tempos are at 298 and 324, 26 apart and 20 above their V1 positions.
                strSQLString += "DoorbellTuneTempo2 = " & CheckData.CheckByte(ProductData(298), _
                                                                             CByte(drProductData.Item("DoorbellTuneTempo2")), _
                                                                             ProductOption.DoorbellTempo2).ToString & ", "

                strSQLString += "DoorbellTuneTempo3 = " & CheckData.CheckByte(ProductData(324), _
                                                                             CByte(drProductData.Item("DoorbellTuneTempo3")), _
                                                                             ProductOption.DoorbellTempo3).ToString & ", "

                'ReportMainMenuItem2 00F
                'ReportMainMenuItem3 0
                '00h = 127d = GeeDooo
                '0Fh = 15d = - Short sound
                '00h = 0d = Doorbell ON
                ' (String value)     ; CCCCCCCCCCCCCCCCCCCCCCCCCC ; postion 0->25 (26chr)
                '00266 - 00291
                'Ch - Only changes in the Main 
                strSQLString += "DoorbellTune1 = '" & SQLText(CheckData.CheckString(DataConversion.getTuneString(ProductData, 273, 50), _
                                                                            CStr(drProductData.Item("DoorbellTune1")), _
                                                                            ProductOption.DoorbellTune1)) & "', "

                ' The V13 tunes are read from 299 and 325, one byte after their tempos.
                strSQLString += "DoorbellTune2 = '" & SQLText(CheckData.CheckString(DataConversion.getTuneString(ProductData, 299, 50), _
                                                                            CStr(drProductData.Item("DoorbellTune2")), _
                                                                            ProductOption.DoorbellTune2)) & "', "

                ' DoorbellTune3 ends the SET list without a trailing comma. Keep it last, or move
                ' the separator if a field is added after it.
                strSQLString += "DoorbellTune3 = '" & SQLText(CheckData.CheckString(DataConversion.getTuneString(ProductData, 325, 50), _
                                                                            CStr(drProductData.Item("DoorbellTune3")), _
                                                                            ProductOption.DoorbellTune3)) & "'"

                strSQLString += " WHERE CustomerID = " & strCustomerID

                strSQL.Add(strSQLString)

            Else

                'No records, add the records
                Abort = True

            End If

            ' With no row found, the list is empty, and Abort already forces the message.
            If Not clsDatabase.ExecuteSQLUpdateStatement(strSQL) Then Abort = True

            If Abort Then Call MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")

        Catch ex As Exception

            ' The same failure cases as in V1: a missing column, DBNull or a short buffer.
            Call MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")

        End Try
    End Sub

#End Region

#Region " Get Option Selections "

    ''' <summary>
    ''' Shared, so it reads no instance state. The stored value of each choice is the number passed
    ''' to ListItemNumeric, and Nothing is returned for any option without a fixed list.
    ''' </summary>
    Public Overloads Shared Function getOptionSelections(ByVal ProgrammingOption As ProductOption, ByVal ProductModel As LorroTix.ProductModels) As Object()
        '##########################################################################################################################################################
        '
        '   getOptionSelections() builds a list of the valid programmable options for a particular programming option.
        '
        '   Dimensions: ProgrammingOption as ProductInputOutputs - pass by value:  the Input/Output number
        '
        '   Return: Object() of selections available
        '
        '   Initial Date: 20/10/04
        '   Modifications:
        '
        ' 01.00     21/04/10        The NumberOfRings list has been changed to start at 2.  This is because
        '                           when these products are sold in the USA, they are required to be able to wait before answering 8
        '                           rings
        '
        '###########################################################################################################################################################

        Select Case ProgrammingOption

            Case clsMelnoLixMediV1.ProductOption.PrefExitTime

                ' Values are stored as seconds in one byte, from 10 to 60.
                Dim PrefExitTimeList(0 To 5) As Object

                PrefExitTimeList(0) = New ListItemNumeric("10 = 10 Seconds", 10)
                PrefExitTimeList(1) = New ListItemNumeric("20 = 20 Seconds", 20)
                PrefExitTimeList(2) = New ListItemNumeric("30 = 30 Seconds", 30)
                PrefExitTimeList(3) = New ListItemNumeric("40 = 40 Seconds", 40)
                PrefExitTimeList(4) = New ListItemNumeric("50 = 50 Seconds", 50)
                PrefExitTimeList(5) = New ListItemNumeric("60 = 60 Seconds", 60)

                Return PrefExitTimeList

            Case clsMelnoLixMediV1.ProductOption.PrefPreAlarmTime

                Dim PrefPreAlarmTimeList(0 To 6) As Object

                ' Only the label of 0 depends on the model. The stored value is 0 either way.
                If ProductModel = LorroTix.ProductModels.MelnoLixMedicalAlarm OrElse ProductModel = LorroTix.ProductModels.MelnoLixBritishDTMF Then
                    PrefPreAlarmTimeList(0) = New ListItemNumeric("0 = No PreAlarm", 0)
                Else
                    PrefPreAlarmTimeList(0) = New ListItemNumeric("0 = No Entry Time", 0)
                End If
                PrefPreAlarmTimeList(1) = New ListItemNumeric("10 = 10 Seconds", 10)
                PrefPreAlarmTimeList(2) = New ListItemNumeric("20 = 20 Seconds", 20)
                PrefPreAlarmTimeList(3) = New ListItemNumeric("30 = 30 Seconds", 30)
                PrefPreAlarmTimeList(4) = New ListItemNumeric("40 = 40 Seconds", 40)
                PrefPreAlarmTimeList(5) = New ListItemNumeric("50 = 50 Seconds", 50)
                PrefPreAlarmTimeList(6) = New ListItemNumeric("60 = 60 Seconds", 60)

                Return PrefPreAlarmTimeList
            Case clsMelnoLixMediV1.ProductOption.PrefAnswerCall

                Dim PrefAnswerCallList(0 To 2) As Object

                PrefAnswerCallList(0) = New ListItemNumeric("3 = 3 Minutes", 3)
                PrefAnswerCallList(1) = New ListItemNumeric("6 = 6 Minutes", 6)
                PrefAnswerCallList(2) = New ListItemNumeric("9 = 9 Minutes", 9)

                Return PrefAnswerCallList

            Case clsMelnoLixMediV1.ProductOption.PrefRingsDetected

                Dim PrefRingsDetectedList(0 To 7) As Object

                ' The list starts at 2 rings and ends at 9, and the value is stored as the ring
                ' count.
                PrefRingsDetectedList(0) = New ListItemNumeric("2 = 2 Rings", 2)
                PrefRingsDetectedList(1) = New ListItemNumeric("3 = 3 Rings", 3)
                PrefRingsDetectedList(2) = New ListItemNumeric("4 = 4 Rings", 4)
                PrefRingsDetectedList(3) = New ListItemNumeric("5 = 5 Rings", 5)
                PrefRingsDetectedList(4) = New ListItemNumeric("6 = 6 Rings", 6)
                PrefRingsDetectedList(5) = New ListItemNumeric("7 = 7 Rings", 7)
                PrefRingsDetectedList(6) = New ListItemNumeric("8 = 8 Rings", 8)
                PrefRingsDetectedList(7) = New ListItemNumeric("9 = 9 Rings", 9)

                Return PrefRingsDetectedList

            Case clsMelnoLixMediV1.ProductOption.PrefCountry

                Dim PrefCountryList(0 To 4) As Object

                ' Stored values run from 0 to 4 while the labels read c1 to c5, so choosing c3
                ' stores 2.
                PrefCountryList(0) = New ListItemNumeric("c1 = Australia", 0)
                PrefCountryList(1) = New ListItemNumeric("c2 = New Zealand", 1)
                PrefCountryList(2) = New ListItemNumeric("c3 = Singapore, USA & Canada", 2)
                PrefCountryList(3) = New ListItemNumeric("c4 = UK & Europe", 3)
                PrefCountryList(4) = New ListItemNumeric("c5 = Country 5", 4)

                Return PrefCountryList

            Case clsMelnoLixMediV1.ProductOption.PrefPhoneOption

                Dim PrefPhoneOptionList(0 To 2) As Object

                PrefPhoneOptionList(0) = New ListItemNumeric("0 = Alternates between the programmed phone numbers", 0)
                PrefPhoneOptionList(1) = New ListItemNumeric("1 = Priority to base station phones", 1)
                PrefPhoneOptionList(2) = New ListItemNumeric("2 = Priority ADSL report, then phone number", 2)

                Return PrefPhoneOptionList

            Case clsMelnoLixMediV1.ProductOption.PrefUpDownload

                Dim PrefUpDownloadList(0 To 3) As Object

                'PrefUpDownload 
                'This requires the DTMF access code (default 111111). In case of emergency in the montoring
                'centre.
                '0  Uploads in program (Load) mode only,DTMF disabled 
                '1  Uploads and DTMF Access 
                '2  Uploads in program (Load) mode only, DTMF enabled 
                '3  Uploads disabled, DTMF enabled   
                PrefUpDownloadList(0) = New ListItemNumeric("0 = Udload enabled only in program mode, DTMF disabled", 0)
                PrefUpDownloadList(1) = New ListItemNumeric("1 = Udload enabled, DTMF enabled", 1)
                PrefUpDownloadList(2) = New ListItemNumeric("2 = Udload enabled only in program mode, DTMF enabled", 2)
                PrefUpDownloadList(3) = New ListItemNumeric("3 = Udload disabled, DTMF enabled", 3)

                Return PrefUpDownloadList

            Case clsMelnoLixMediV1.ProductOption.ReportMainHelp

                Dim ReportMainHelpList(0 To 15) As Object

                'This property refers to the devices as 1 - 8.  The devices are labelled CH1 - CH8, therefore Ch1 = 1...Ch8 = 8
                ReportMainHelpList(0) = New ListItemNumeric("Ch1 = Emergency", 1)
                ReportMainHelpList(1) = New ListItemNumeric("Ch2 = Emergency", 2)
                ReportMainHelpList(2) = New ListItemNumeric("Ch3 = Emergency", 3)
                ReportMainHelpList(3) = New ListItemNumeric("Ch4 = Emergency", 4)
                ReportMainHelpList(4) = New ListItemNumeric("Ch5 = Emergency", 5)
                ReportMainHelpList(5) = New ListItemNumeric("Ch6 = Emergency", 6)
                ReportMainHelpList(6) = New ListItemNumeric("Ch7 = Emergency", 7)
                ReportMainHelpList(7) = New ListItemNumeric("Ch8 = Emergency", 8)
                ReportMainHelpList(8) = New ListItemNumeric("Ch1 = Call", 9)
                ReportMainHelpList(9) = New ListItemNumeric("Ch2 = Call", 10)
                ReportMainHelpList(10) = New ListItemNumeric("Ch3 = Call", 11)
                ReportMainHelpList(11) = New ListItemNumeric("Ch4 = Call", 12)
                ReportMainHelpList(12) = New ListItemNumeric("Ch5 = Call", 13)
                ReportMainHelpList(13) = New ListItemNumeric("Ch6 = Call", 14)
                ReportMainHelpList(14) = New ListItemNumeric("Ch7 = Call", 15)
                ReportMainHelpList(15) = New ListItemNumeric("Ch8 = Call", 16)

                Return ReportMainHelpList

            Case clsMelnoLixMediV1.ProductOption.ReportMainsFail

                Dim ReportMainsFailList(0 To 2) As Object

                'ReportMainsFail 00261
                'Determines how the Main Control System send MAINS FAIL messages
                ReportMainsFailList(0) = New ListItemNumeric("0 = Report once only", 0)
                ' Value 0 to 2 is written unchanged to the ReportMainsFail byte.
                ReportMainsFailList(1) = New ListItemNumeric("1 = Send every 4 hours", 1)
                ReportMainsFailList(2) = New ListItemNumeric("2 = Send every 24 hours", 2)

                Return ReportMainsFailList

            Case clsMelnoLixMediV1.ProductOption.ReportLowBattery

                Dim ReportLowBatteryList(0 To 3) As Object

                'ReportLowBattery 00263
                'Determines whether the Main Control System reports a low battery
                'bit0= reports from Main Battery (1)
                'bit1= reports from Alarm Devices 1-8
                ReportLowBatteryList(0) = New ListItemNumeric("0 = No Low Battery", 0)
                ' Values 0 to 3 are written unchanged to the ReportLowBattery byte.
                ReportLowBatteryList(1) = New ListItemNumeric("1 = Report Low Main Battery", 1)
                ReportLowBatteryList(2) = New ListItemNumeric("2 = Report Low Main and Detector Batteries", 2)
                ReportLowBatteryList(3) = New ListItemNumeric("3 = Report Low Detector Batteries", 3)

                Return ReportLowBatteryList

            Case clsMelnoLixMediV1.ProductOption.SystemLightBrightness

                Dim SystemLightBrightnessList(0 To 2) As Object

                ' This list offers only 0 to 2 for the SystemLightBrightness byte.
                SystemLightBrightnessList(0) = New ListItemNumeric("0 = Off", 0)
                SystemLightBrightnessList(1) = New ListItemNumeric("1 = Dimmed", 1)
                SystemLightBrightnessList(2) = New ListItemNumeric("2 = On", 2)

                Return SystemLightBrightnessList

            Case clsMelnoLixMediV1.ProductOption.SystemMicrophoneSensitivity

                Dim SystemMicrophoneSensitivityList(0 To 3) As Object

                SystemMicrophoneSensitivityList(0) = New ListItemNumeric("0 = Insensitive", 0)
                SystemMicrophoneSensitivityList(1) = New ListItemNumeric("1 = Sensitive 1", 1)
                SystemMicrophoneSensitivityList(2) = New ListItemNumeric("2 = Sensitive 2", 2)
                SystemMicrophoneSensitivityList(3) = New ListItemNumeric("3 = Sensitive 3", 3)

                Return SystemMicrophoneSensitivityList

            Case clsMelnoLixMediV1.ProductOption.SystemSpeakerVolume

                Dim SystemSpeakerVolumeList(0 To 3) As Object

                SystemSpeakerVolumeList(0) = New ListItemNumeric("0 = Quietest", 0)
                SystemSpeakerVolumeList(1) = New ListItemNumeric("1 = Quiet", 1)
                SystemSpeakerVolumeList(2) = New ListItemNumeric("2 = Loud", 2)
                SystemSpeakerVolumeList(3) = New ListItemNumeric("3 = Loudest", 3)

                Return SystemSpeakerVolumeList

            Case clsMelnoLixMediV1.ProductOption.Input1, _
                    clsMelnoLixMediV1.ProductOption.Input2, _
                        clsMelnoLixMediV1.ProductOption.Input3, _
                            clsMelnoLixMediV1.ProductOption.Input4

                If ProductModel = LorroTix.ProductModels.MelnoLixMedicalAlarm Then

                    Dim InputList(0 To 2) As Object

                    ' For MelnoLixMedicalAlarm the inputs take 0 to 2, and for other models 0 or
                    ' 1. Both stay within the 0 to 15 that the encoders pack into each nibble.
                    InputList(0) = New ListItemNumeric("d  = Disabled", 0)
                    InputList(1) = New ListItemNumeric("E1 = Emergency", 1)
                    InputList(2) = New ListItemNumeric("E7 = Call", 2)

                    Return InputList

                Else

                    Dim InputList(0 To 1) As Object

                    InputList(0) = New ListItemNumeric("d = Disabled", 0)
                    InputList(1) = New ListItemNumeric("E = Enabled", 1)

                    Return InputList

                End If

            Case clsMelnoLixMediV1.ProductOption.Output1, _
                    clsMelnoLixMediV1.ProductOption.Output2, _
                    clsMelnoLixMediV1.ProductOption.Output3

                Dim OutputList(0 To 10) As Object

                ' Toggles is stored as 10, which still fits the 4-bit field each output is packed
                ' into. Any new value must stay at 15 or below.
                OutputList(0) = New ListItemNumeric("0 = Off", 0)
                OutputList(1) = New ListItemNumeric("1 = 1 Minute", 1)
                OutputList(2) = New ListItemNumeric("2 = 2 Minutes", 2)
                OutputList(3) = New ListItemNumeric("3 = 3 Minutes", 3)
                OutputList(4) = New ListItemNumeric("4 = 4 Minutes", 4)
                OutputList(5) = New ListItemNumeric("5 = 5 Minutes", 5)
                OutputList(6) = New ListItemNumeric("6 = 6 Minutes", 6)
                OutputList(7) = New ListItemNumeric("7 = 7 Minutes", 7)
                OutputList(8) = New ListItemNumeric("8 = 8 Minutes", 8)
                OutputList(9) = New ListItemNumeric("9 = 9 Minutes", 9)
                OutputList(10) = New ListItemNumeric("t = Toggles", 10)

                Return OutputList

            Case Else

                ' Callers must handle Nothing for options with no fixed list, such as phone
                ' numbers and radio IDs.
                Return Nothing

        End Select

    End Function

#End Region

End Class
