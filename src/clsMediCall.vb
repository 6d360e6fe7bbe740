Option Explicit On
Option Strict On
''' <summary>
''' Implements ILorroTix for one product family. It builds the option page tree, turns the
''' customer's tblMediCall row into an EEPROM image and back, names the address blocks to move, and
''' prepares the comms function list for each request. State shared between calls lives in fields:
''' the page controls, the last comms list, the three smart-house bytes and the upload flag. The
''' unit version, held in tenths, picks the layouts, with 23, 25 and 27 as the thresholds used
''' throughout. Many members read the shared cCustomer rather than a parameter, so that object must
''' describe the customer being worked on.
''' </summary>
Friend Class clsMediCall
    Implements ILorroTix

#Region "Declarations0"
    ''' <summary>
    ''' Main options page. It is created in setNodes and set back to Nothing in CloseProductForms.
    ''' While it is Nothing, UpdateDatabaseFromPages and RefreshFormData skip it, so both can be
    ''' called before any page has been shown or after the pages are closed.
    ''' </summary>
    Private MediCallMain As pageMediCallMain
    ''' <summary>
    ''' Radio devices page. It has the same life as the main page: created by setNodes and cleared
    ''' by CloseProductForms.
    ''' </summary>
    Private MediCallRadioDevices As pageMediCallRadioDevices
    ''' <summary>
    ''' Stays Nothing for units below version 25, because setNodes creates the doorbell page only
    ''' from that version.
    ''' </summary>
    Private MediCallDoorbellTunes As pageMediCallDoorBell
    ''' <summary>
    ''' Container that hosts the tree and the pages. It is declared WithEvents, so the Handles
    ''' clauses on SetCurrentPage, CloseProductPages, HangUp, RequestNewZenritroCommsFunction and
    ''' MediCallPages_RequestDefault follow whichever instance is assigned here.
    ''' </summary>
    Private WithEvents MediCallPages As pageProductDetails3
    ''' <summary>
    ''' Smart-house page. Its command request is handled by RequestSmartHouseControl. Unlike the
    ''' three option pages, it is not saved by UpdateDatabaseFromPages or reloaded by
    ''' RefreshFormData.
    ''' </summary>
    Private WithEvents MediCallSmartHouseControl As pageSmartHouseControl
    ''' <summary>
    ''' Functions for the pending request. It is Nothing until CreateUDLCommsFunctionList first
    ''' runs, so an early getValue query can return Nothing. Each later request replaces it with a
    ''' new list.
    ''' </summary>
    Private UDLCommsFunctionList As List(Of UDLCommsFunction)
    ''' <summary>
    ''' Name of the node the container last reported. Until SelectedPageChanged fires it is Nothing,
    ''' and a CurrentPage display then passes Nothing to SelectedPage.
    ''' </summary>
    Private strCurrentPage As String
    ''' <summary>
    ''' The command bytes are captured by RequestSmartHouseControl and read back by
    ''' EncodeSmartHouseData. They start at 0 and keep the last values sent.
    ''' </summary>
    Private bytSmartHouseControlOutput As Byte
    Private bytSmartHouseControlOption As Byte
    Private bytSmartHouseControlTime As Byte
    ''' <summary>
    ''' Set from outside through UploadCompleted and read before a send. While it is False, a send
    ''' from the pages goes ahead only after the user confirms with OK.
    ''' </summary>
    Private blnUploadCompleted As Boolean
    ''' <summary>
    ''' Table name used by ClientAccountNumber and CopyTableRow. The hand-built SQL elsewhere spells
    ''' tblMediCall literally, so renaming the table means changing both.
    ''' </summary>
    Private Const ProductTable As String = "tblMediCall"
    'Database Info
    Private Const LATEST_VERSION As Integer = 27
    ''' <summary>
    ''' Both database version bytes are fixed at 0 and passed out unchanged through
    ''' DatabaseVersionMSB and DatabaseVersionLSB.
    ''' </summary>
    Private Const DATABASE_VERSION_MSB As Integer = 0
    Private Const DATABASE_VERSION_LSB As Integer = 0

    ''' <summary>
    ''' Numbers the three option pages in the order setNodes places them under the Product Options
    ''' node.
    ''' </summary>
    Public Enum medicalAlarmPage
        Main = 0
        RadioDevices = 1
        DoorbellTunes = 2
    End Enum


    ''' <summary>
    ''' Largest data payload per packet, chosen by unit version in MaximumPacketDataLength.
    ''' </summary>
    Public Enum MaximumPacketDataLengths
        Version10 = 27
        Version23 = 124
    End Enum

    ''' <summary>
    ''' Highest EEPROM address of the option image; the image array is one element longer, so 350
    ''' gives 351 bytes.
    ''' </summary>
    Public Enum EpromEndAddress
        ''' <summary>
        ''' Version25 equals the last address of the version 25 second block in getAddressBlocks
        ''' (329). Version10 and Version27 are each one past the last transferred address, 251 and
        ''' 349.
        ''' </summary>
        Version10 = 252
        Version25 = 329
        Version27 = 350
    End Enum
#End Region

#Region "Events"
    Public Event RequestCloseProductPages() Implements ILorroTix.RequestCloseProductPages
    Private Event RequestHangUp() Implements ILorroTix.RequestHangup
    ''' <summary>
    ''' In both request handlers shown here this event carries CommsFunctionList, not the specific
    ''' function. The receiver learns what to do from the list it reads back through getValue.
    ''' </summary>
    Public Event RequestUpDownload(ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions) Implements ILorroTix.RequestUpDownload
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Returns True for every customer, so no client-code check takes place for this product.
    ''' </summary>
    Friend ReadOnly Property VerifyClientCode As Boolean Implements ILorroTix.VerifyClientCode
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Read from the customer's tblMediCall row on every access.
    ''' </summary>
    Friend ReadOnly Property ClientAccountNumber As String Implements ILorroTix.ClientAccountNumber
        Get
            Return LorroTix.getClientAccountNumber(cCustomer.CustomerID, ProductTable, "AccountNumber")
        End Get
    End Property

    Friend ReadOnly Property MaximumPacketDataLength As Integer Implements ILorroTix.MaximumPacketDataLength
        Get
            ' Units from version 23 (2.3) take 124 data bytes per packet, earlier ones 27.
            If cCustomer.Version >= 23 Then
                Return MaximumPacketDataLengths.Version23
            Else
                Return MaximumPacketDataLengths.Version10
            End If
        End Get
    End Property

    ''' <summary>
    ''' Last index of the image that EncodeProgramDataV10 allocates. EncodeProgramData calls that
    ''' encoder only below version 27. With cCustomer at the same version, 25 and 26 give 329 (a
    ''' 330-byte array) and lower versions give 252 (253 bytes).
    ''' </summary>
    Private ReadOnly Property PanelDataSize() As Integer
        Get
            If (cCustomer.Version >= LATEST_VERSION) Then
                Return EpromEndAddress.Version10
            ElseIf (cCustomer.Version >= 25) Then
                Return EpromEndAddress.Version25
            Else
                Return EpromEndAddress.Version10
            End If
        End Get
    End Property

    ''' <summary>
    ''' Reports the newest version this class handles. The same constant selects the V27 encoder,
    ''' decoder and address blocks.
    ''' </summary>
    Public ReadOnly Property LatestVersion As Integer Implements ILorroTix.LatestVersion
        Get
            Return LATEST_VERSION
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
    ''' Backing store for the upload flag. RequestNewZenritroCommsFunction reads the field directly
    ''' to decide whether to warn before a send.
    ''' </summary>
    Public Property UploadCompleted As Boolean Implements ILorroTix.UploadCompleted
        Get
            Return blnUploadCompleted
        End Get
        Set(value As Boolean)
            blnUploadCompleted = value
        End Set
    End Property

    ''' <summary>
    ''' Only the comms function list is served; any other value type gets back the caller's default.
    ''' </summary>
    Public Function getValue(ByVal ValueType As ILorroTix.ValueTypes, ByVal DefaultValue As Object) As Object Implements ILorroTix.getValue
        ' For UDLCommsFunctionList the field itself is returned, not a copy. Changes the caller
        ' makes to that list are therefore seen by this object until the next request replaces it.
        Select Case ValueType
            Case ILorroTix.ValueTypes.UDLCommsFunctionList
                Return UDLCommsFunctionList
            Case Else
                Return DefaultValue
        End Select
    End Function

    ''' <summary>
    ''' Clears the changed flag for every option counted by NumberOfItems.
    ''' </summary>
    Friend Sub ResetProductOptionsChanged() Implements ILorroTix.ResetProductOptionsChanged
        ' Passes 107, the count of options from ZensaVioType (0) to Tune3 (106). A member placed
        ' after NumberOfItems would fall outside that count.
        CheckData.ResetItemsChanged(ProductOption.NumberOfItems)
    End Sub

    ''' <summary>
    ''' Remembered so getProductDetailsDisplay can reopen on the same page when asked for
    ''' PagesToShow.CurrentPage.
    ''' </summary>
    Private Sub SetCurrentPage(ByVal SelectedPage As String) Handles MediCallPages.SelectedPageChanged
        ' Stores the name as received. The next CurrentPage display hands it back unchanged.
        strCurrentPage = SelectedPage
    End Sub

    ''' <summary>
    ''' Address blocks sent or requested for each data type. Before version 27, the bytes between
    ''' the two blocks (112 to 207) are never transferred.
    ''' </summary>
    Friend Function getAddressBlocks(ByVal CustomerProductDetails As clsCustomer,
                             ByVal CommsFunction As UDLCommsFunction) As List(Of AddressRange) Implements ILorroTix.getAddressBlocks
        ' Each AddressRange gives inclusive first and last addresses. Version 27 moves 132 bytes
        ' (0 to 131) plus 122 (228 to 349). Versions 25 and 26 move 112 plus 122. Lower versions
        ' move 112 plus 44, 156 bytes in all.
        Dim NewAddressBlocks As New List(Of AddressRange)
        Select Case CommsFunction.DataType
            Case LorroTix.ProductDataTypes.ProgramOptionsData
                If CustomerProductDetails.Version >= LATEST_VERSION Then
                    ' The first block ends at 131, the last device option byte of the V27 image
                    ' (116 + 15). The second starts with the packed inputs at 228 and ends with
                    ' the third tune at 349. Byte 350, the last element of that image, is in
                    ' neither block.
                    NewAddressBlocks.Add(New AddressRange(0, 131))
                    NewAddressBlocks.Add(New AddressRange(228, 349))
                ElseIf CustomerProductDetails.Version >= 25 Then
                    ' The first block matches older units and ends at device 16's option byte (96
                    ' + 15 = 111). The second runs from the inputs at 208 to the end of the third
                    ' tune at 329.
                    NewAddressBlocks.Add(New AddressRange(0, 111))
                    NewAddressBlocks.Add(New AddressRange(208, 329))
                Else
                    ' Without tunes, the second block stops at 251, the ReportLowBatteryDaily
                    ' byte. Byte 252 of the 253-byte array is not sent.
                    NewAddressBlocks.Add(New AddressRange(0, 111))
                    NewAddressBlocks.Add(New AddressRange(208, 251))
                End If
            ' The remote-control command is the three bytes built by EncodeSmartHouseData, at
            ' addresses 0 to 2.
            Case LorroTix.ProductDataTypes.SmartHouseControlCommand
                NewAddressBlocks.Add(New AddressRange(0, 2))
        End Select
        ' Any other data type gets an empty list.
        Return NewAddressBlocks
    End Function

    ''' <summary>
    ''' Saves Main, Radio Devices and Doorbell Tunes in that order; the smart-house page has nothing
    ''' saved here. Pages that are Nothing, because they were never shown or have been closed, are
    ''' skipped.
    ''' </summary>
    Friend Sub UpdateDatabaseFromPages() Implements ILorroTix.UpdateDatabaseFromPages
        If MediCallMain IsNot Nothing Then
            MediCallMain.SaveFormData()
        End If
        If MediCallRadioDevices IsNot Nothing Then
            MediCallRadioDevices.SaveFormData()
        End If
        If MediCallDoorbellTunes IsNot Nothing Then
            MediCallDoorbellTunes.SaveFormData()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the same three pages from the database, skipping any that are Nothing.
    ''' MediCallPages_RequestDefault calls this after re-inserting the row, so the pages show the
    ''' defaults.
    ''' </summary>
    Friend Sub RefreshFormData() Implements ILorroTix.RefreshFormData
        If MediCallMain IsNot Nothing Then
            MediCallMain.RefreshFormData()
        End If
        If MediCallRadioDevices IsNot Nothing Then
            MediCallRadioDevices.RefreshFormData()
        End If
        If MediCallDoorbellTunes IsNot Nothing Then
            MediCallDoorbellTunes.RefreshFormData()
        End If
    End Sub

    ''' <summary>
    ''' Any previous set of pages is disposed first, so only one set exists at a time. Assigning the
    ''' WithEvents field moves its handlers to the new instance.
    ''' </summary>
    Friend Function getProductDetailsDisplay(ByVal DataForm As LorroTix.PagesToShow) As Control Implements ILorroTix.getProductDetailsDisplay
        If MediCallPages IsNot Nothing Then
            CloseProductForms()
        End If
        MediCallPages = New pageProductDetails3
        ' The container is returned hidden and docked to fill its parent. Nothing in this method
        ' makes it visible.
        MediCallPages.Visible = False
        MediCallPages.Dock = DockStyle.Fill
        MediCallPages.ShowDefaultButton = True
        MediCallPages.LogoImage = My.Resources.ZensavioLogo40
        MediCallPages.ProductImage = My.Resources.MediAlarmV3_40H
        ' setNodes must run before SelectedPage is set. It creates the page controls and the named
        ' nodes that SelectedPage refers to.
        setNodes(MediCallPages)
        MediCallPages.lblProductName.Text = LorroTix.ProductTypeText(cCustomer.ProductModel)
        ' Version is held in tenths, so 27 shows as "Version 2.7". The decimal separator follows
        ' the current culture.
        MediCallPages.lblProductVersion.Text = "Version " & CSng(cCustomer.Version / 10).ToString("F1")
        ' The hang-up button reflects the connection state at the moment the pages are built.
        ' Nothing here updates it afterwards.
        MediCallPages.ShowHangUpButton = cCustomer.Connected
        ' PagesToShow values other than FirstPage and CurrentPage leave SelectedPage as the new
        ' container set it.
        Select Case DataForm
            Case LorroTix.PagesToShow.FirstPage
                ' "Options" is the Name given to the first child node in setNodes.
                MediCallPages.SelectedPage = "Options"
            Case LorroTix.PagesToShow.CurrentPage
                MediCallPages.SelectedPage = strCurrentPage
        End Select
        Return MediCallPages
    End Function


    ''' <summary>
    ''' Builds a two-level tree. A Product Options node with no page of its own holds Options, Radio
    ''' Devices and, from version 25, Doorbell Tunes; SmartHouse Control sits at the top level. Each
    ''' run creates new page objects and stores them in the fields, so any earlier set has to be
    ''' disposed first, which getProductDetailsDisplay does.
    ''' </summary>
    Private Sub setNodes(ByVal ProductForm As pageProductDetails3)
        MediCallMain = New pageMediCallMain
        MediCallRadioDevices = New pageMediCallRadioDevices
        MediCallSmartHouseControl = New pageSmartHouseControl
        ' Images are added under string keys, and each node's ImageKey must name one of these
        ' keys. All five images are 16 by 16 at 32-bit depth.
        Dim TreeImages As New ImageList
        TreeImages.ColorDepth = ColorDepth.Depth32Bit
        TreeImages.ImageSize = New Size(16, 16)
        TreeImages.Images.Add("Options", My.Resources.Options16)
        TreeImages.Images.Add("ProductOptions", My.Resources.ProgramIcon)
        TreeImages.Images.Add("Transmit", My.Resources.Transmit16)
        TreeImages.Images.Add("Note", My.Resources.NoteB16)
        TreeImages.Images.Add("SmartHouse", My.Resources.House16)
        ProductForm.TreeImageList = TreeImages
        Dim treeNodeList As New List(Of TreeNode)
        Dim tInputsOutputs As New List(Of TreeNode)
        treeNodeList.Clear()
        tInputsOutputs.Clear()
        ' The Name given here, "Options", is the key that getProductDetailsDisplay selects for
        ' FirstPage. Renaming it means changing both places.
        tInputsOutputs.Add(NewTreeNode("Options", "Options", MediCallMain, "Options"))
        tInputsOutputs.Add(NewTreeNode("RadioDevices", "Radio Devices", MediCallRadioDevices, "Transmit"))
        ' The doorbell page exists only from version 25. Below that MediCallDoorbellTunes stays
        ' Nothing, and every user of it checks for that.
        If cCustomer.Version >= 25 Then
            MediCallDoorbellTunes = New pageMediCallDoorBell
            tInputsOutputs.Add(NewTreeNode("DoorbellTunes", "Doorbell Tunes", MediCallDoorbellTunes, "Note"))
        End If
        ' Passing Nothing as the page leaves this parent node with no control in its Tag. Its
        ' children are the option pages built above.
        treeNodeList.Add(NewTreeNodeWithChildren("ProductOptions", "Product Options", Nothing, tInputsOutputs.ToArray, "ProductOptions"))
        treeNodeList.Add(NewTreeNode("SmartHouseControl", "SmartHouse Control", MediCallSmartHouseControl, "SmartHouse"))
        ProductForm.TreeNodes = treeNodeList.ToArray
    End Sub
    ''' <summary>
    ''' Name is the key that SelectedPage looks up, and Tag holds the page control the node stands
    ''' for. The same image is used whether or not the node is selected.
    ''' </summary>
    Private Function NewTreeNode(ByVal NodeKey As String, ByVal NodeText As String, ByVal Page As Control,
                                 ByVal ImageKey As String) As TreeNode
        Dim NodeItem As New TreeNode(NodeText)
        With NodeItem
            .Name = NodeKey
            .Tag = Page
            .ImageKey = ImageKey
            .SelectedImageKey = ImageKey
        End With
        Return NodeItem
    End Function
    ''' <summary>
    ''' Same as the four-argument overload, but the node's image keys are left unset.
    ''' </summary>
    Private Function NewTreeNode(ByVal NodeKey As String, ByVal NodeText As String, ByVal Page As Control) As TreeNode
        Dim NodeItem As New TreeNode(NodeText)
        With NodeItem
            .Name = NodeKey
            .Tag = Page
        End With
        Return NodeItem
    End Function
    ''' <summary>
    ''' Passing the children to the TreeNode constructor attaches them under this node in the order
    ''' of the array.
    ''' </summary>
    Private Function NewTreeNodeWithChildren(ByVal NodeKey As String,
                                             ByVal NodeText As String,
                                             ByVal Page As Control,
                                             ByVal Children() As TreeNode,
                                             ByVal ImageKey As String) As TreeNode
        Dim NodeItem As New TreeNode(NodeText, Children)
        With NodeItem
            .Name = NodeKey
            .Tag = Page
            .ImageKey = ImageKey
            .SelectedImageKey = ImageKey
        End With
        Return NodeItem
    End Function

    ''' <summary>
    ''' Detaches the container from its parent, disposes the child pages before the container, then
    ''' clears every field so later save or refresh calls skip them.
    ''' </summary>
    Friend Sub CloseProductForms() Implements ILorroTix.CloseProductForms
        ' Clearing Parent removes the container from its host before any of its contents are
        ' disposed.
        If MediCallPages IsNot Nothing Then
            MediCallPages.Parent = Nothing
        End If
        If MediCallMain IsNot Nothing Then
            MediCallMain.Dispose()
        End If
        If MediCallRadioDevices IsNot Nothing Then
            MediCallRadioDevices.Dispose()
        End If
        If MediCallDoorbellTunes IsNot Nothing Then
            MediCallDoorbellTunes.Dispose()
        End If
        If MediCallSmartHouseControl IsNot Nothing Then
            MediCallSmartHouseControl.Dispose()
        End If
        If MediCallPages IsNot Nothing Then
            MediCallPages.Dispose()
        End If
        ' Setting the fields to Nothing detaches the Handles methods of the WithEvents fields from
        ' the disposed controls. It also makes the Nothing checks in save, refresh and display see
        ' that no pages exist.
        MediCallMain = Nothing
        MediCallRadioDevices = Nothing
        MediCallDoorbellTunes = Nothing
        MediCallSmartHouseControl = Nothing
        MediCallPages = Nothing
    End Sub
#End Region

#Region "Events"
    ''' <summary>
    ''' Page edits are written to the database before the close is requested, so they are not lost
    ''' with the pages.
    ''' </summary>
    Friend Sub CloseProductPages() Handles MediCallPages.RequestCloseProductDetails
        UpdateDatabaseFromPages()
        RaiseEvent RequestCloseProductPages()
    End Sub

    'Request close device details page (HangUp from product details page).
    Friend Sub HangUp() Handles MediCallPages.RequestHangup
        ' Forwards the container's hang-up request without saving page data first, unlike
        ' CloseProductPages.
        RaiseEvent RequestHangUp()
    End Sub
#End Region

    ''' <summary>
    ''' The first matching ID claims a customer whose model is still 0. After that only the same
    ''' model matches, so a Contact ID record answered by an Ademco ID returns Unknown.
    ''' </summary>
    Friend Function MatchProductID(ByVal intProductID As Integer) As LorroTix.ProductModels Implements ILorroTix.MatchProductID
        ' The cast to ProductModels accepts any integer. Only the three MediAlarm3 values reach
        ' the claim logic; every other ID returns Unknown without touching cCustomer.
        Select Case CType(intProductID, LorroTix.ProductModels)
            Case LorroTix.ProductModels.MediAlarm3ContactID, LorroTix.ProductModels.MediAlarm3Ademco,
                LorroTix.ProductModels.MediAlarm3BritishDTMF
                ' This writes to the shared cCustomer, so the first matching call fixes the model
                ' that every later check compares against.
                If cCustomer.ProductModel = 0 Then
                    cCustomer.ProductModel = CType(intProductID, LorroTix.ProductModels)
                End If
                If cCustomer.ProductModel = CType(intProductID, LorroTix.ProductModels) Then
                    Return CType(intProductID, LorroTix.ProductModels)
                End If
        End Select
        Return LorroTix.ProductModels.Unknown
    End Function

    Friend Function DeleteProductDetails(ByVal CustomerProductDetails As clsCustomer) As Boolean Implements ILorroTix.DeleteProductDetails
        ' The numeric ID is turned into text and concatenated into the statement. Every row for
        ' that customer is removed, and the Boolean comes straight from ExecuteSQLStatement.
        Return clsDatabase.ExecuteSQLStatement("DELETE from tblMediCall WHERE CustomerID = " & CustomerProductDetails.CustomerID.ToString)

    End Function

#Region "Import/Export"
    Friend Function AddProductDetails(ByVal CustomerProductDetails As clsCustomer) As Boolean Implements ILorroTix.AddProductDetails
        Dim ArrayList As New List(Of String)
        ' The statements are collected first and then run together by ExecuteSQLStatements, whose
        ' Boolean is returned.
        AddProductDetailsSQLStatements(CustomerProductDetails, ArrayList)
        Return clsDatabase.ExecuteSQLStatements(ArrayList)
    End Function

    Private Sub AddProductDetailsSQLStatements(ByVal CustomerProductDetails As clsCustomer,
                                               ByVal SQLList As List(Of String))
        Dim IndividualCustomerID As String = CustomerProductDetails.CustomerID.ToString
        ' British DTMF rows start with a 12-character account of zeros, the width its decoder
        ' reads. Other models supply only CustomerID and take the table's column defaults.
        If CustomerProductDetails.ProductModel = LorroTix.ProductModels.MediAlarm3BritishDTMF Then
            SQLList.Add("INSERT INTO tblMediCall (" & "CustomerID, AccountNumber" & ") VALUES (" &
                            IndividualCustomerID & ", '000000000000')")
        Else
            SQLList.Add("INSERT INTO tblMediCall (CustomerID) VALUES (" & IndividualCustomerID & ")")
        End If

    End Sub

    ''' <summary>
    ''' The new default row is inserted before the old row is copied, both over the connections
    ''' opened here. The result reports only the copy step.
    ''' </summary>
    Public Function ImportOldDatabaseRecords(ByVal DatabaseImport As clsDatabaseImport) As Boolean Implements ILorroTix.ImportOldDatabaseRecords
        ' Uses the same insert builder as AddProductDetails, so an imported customer gets the same
        ' default row, including the zero account for British DTMF. That row is inserted before
        ' CopyTableRow adds the statements for the old record.
        Dim ImportStatement As New List(Of String)
        AddProductDetailsSQLStatements(DatabaseImport.NewCustomerProductDetails, ImportStatement)
        'From now on only use the new customer details, but the old database connection
        DatabaseImport.OpenConnections()
        DatabaseImport.ExecuteSQLStatements(ImportStatement)
        ' The list is cleared so the insert just run is not executed again along with the copy
        ' statements.
        ImportStatement.Clear()
        DatabaseImport.CopyTableRow(ImportStatement, ProductTable)
        Dim blnImportOK As Boolean = DatabaseImport.ExecuteSQLStatements(ImportStatement)
        DatabaseImport.CloseConnections()
        Return blnImportOK
    End Function
#End Region

#Region "Comms Functions"
    ''' <summary>
    ''' Replaces any previous list. Function types not handled here leave it empty.
    ''' </summary>
    Public Sub CreateUDLCommsFunctionList(ByVal UpDownloadFunction As clsCustomer.ZenritroCommsFunctions)
        ' A new list is built on every call, so functions from an earlier request are not carried
        ' into the next one. Each handled case adds exactly one function.
        UDLCommsFunctionList = New List(Of UDLCommsFunction)
        Select Case UpDownloadFunction
            ' Receiving asks the unit for its EEPROM data, and sending carries EepromData. Both
            ' use ProgramOptionsData, so getAddressBlocks gives them the same version-dependent
            ' blocks.
            Case clsCustomer.ZenritroCommsFunctions.ReceiveDataFromProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEepromData,
                        LorroTix.ProductDataTypes.ProgramOptionsData))
            Case clsCustomer.ZenritroCommsFunctions.SendDataToProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.EepromData,
                        LorroTix.ProductDataTypes.ProgramOptionsData))
            ' Remote control pairs the SmartHouseControl command with the SmartHouseControlCommand
            ' data type. That data type is served by the three bytes stored in
            ' RequestSmartHouseControl.
            Case clsCustomer.ZenritroCommsFunctions.RemoteControl
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SmartHouseControl,
                        LorroTix.ProductDataTypes.SmartHouseControlCommand))
            ' Hang-up carries NoDataType. getAddressBlocks returns no blocks for it, and
            ' EncodeProductData returns Nothing.
            Case clsCustomer.ZenritroCommsFunctions.HangUp
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.HangUp,
                    LorroTix.ProductDataTypes.NoDataType, 100))
        End Select
    End Sub

    'Request Comms function.
    Private Sub RequestNewZenritroCommsFunction(ByVal sender As Object, ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions
                                             ) Handles MediCallPages.RequestUpDownLoad
        ' Sending writes the stored options over the unit's. Without a prior upload the stored row
        ' may not match the unit, so only OK lets the send go ahead.
        If UDLFunction = clsCustomer.ZenritroCommsFunctions.SendDataToProduct Then
            If Not blnUploadCompleted Then
                If MessageBox.Show("It is recommended that an Upload is performed first. Do you want to continue " &
                                   "performing a Download?", "Perform upload....", MessageBoxButtons.OKCancel,
                                   MessageBoxIcon.Question,
                                   MessageBoxDefaultButton.Button1) <> DialogResult.OK Then
                    Exit Sub
                End If
            End If
        End If
        'Must not dial direct
        cCustomer.DirectConnect = False
        ' These dial settings are forced for every request made from these pages, overriding
        ' whatever the customer record held.
        cCustomer.DialScheme = clsCustomer.DialSchemes.FaxDefeat
        cCustomer.CallBack = clsCustomer.CallBackTypes.None
        ' The list must exist before the event is raised, because the handler reads it back
        ' through getValue.
        CreateUDLCommsFunctionList(UDLFunction)
        ' Debug.Print is compiled only into debug builds, so this trace has no effect in a release
        ' build.
        Debug.Print("Request upload")
        ' The event names CommsFunctionList rather than UDLFunction. The function actually chosen
        ' travels in the list built just above.
        RaiseEvent RequestUpDownload(clsCustomer.ZenritroCommsFunctions.CommsFunctionList)
    End Sub

    ''' <summary>
    ''' Unlike a send from the option pages, a smart-house command has no upload check and no
    ''' confirmation. It forces the same dial settings and then follows the same request path
    ''' through the comms list.
    ''' </summary>
    Private Sub RequestSmartHouseControl(ByVal sender As Object, ByVal SmartHouseCommandOutput As Byte,
                                         ByVal SmartHouseCommandOption As Byte, ByVal SmartHouseCommandTime As Byte
                                             ) Handles MediCallSmartHouseControl.RequestSendSmartHouseCommand
        cCustomer.DirectConnect = False
        cCustomer.DialScheme = clsCustomer.DialSchemes.FaxDefeat
        cCustomer.CallBack = clsCustomer.CallBackTypes.None
        ' The bytes are kept until EncodeSmartHouseData is asked for them during the call, so they
        ' are stored before the request is raised.
        bytSmartHouseControlOutput = SmartHouseCommandOutput
        bytSmartHouseControlOption = SmartHouseCommandOption
        bytSmartHouseControlTime = SmartHouseCommandTime
        ' Builds the single RemoteControl entry. EncodeProductData serves its data type from the
        ' three bytes just stored.
        CreateUDLCommsFunctionList(clsCustomer.ZenritroCommsFunctions.RemoteControl)
        Debug.Print("Request upload")
        RaiseEvent RequestUpDownload(clsCustomer.ZenritroCommsFunctions.CommsFunctionList)
    End Sub

    ''' <summary>
    ''' Restores defaults by deleting and re-inserting the row, then refreshes the pages to show it.
    ''' Unsaved edits on the pages are discarded, not saved.
    ''' </summary>
    Private Sub MediCallPages_RequestDefault(ByVal sender As Object) Handles MediCallPages.RequestDefault
        ' Works on the database row, not on the pages. The pages are reloaded only after the new
        ' row exists.
        DeleteProductDetails(cCustomer)
        ' Re-inserting goes through AddProductDetailsSQLStatements. A British DTMF customer gets
        ' the twelve-zero account back, and other models get the table defaults.
        AddProductDetails(cCustomer)
        RefreshFormData()
    End Sub
#End Region

    ''' <summary>
    ''' Data types without an encoder return Nothing.
    ''' </summary>
    Friend Function EncodeProductData(ByVal CustomerProductDetails As clsCustomer, ByVal DataType As LorroTix.ProductDataTypes
                                          ) As Object Implements ILorroTix.getProductData
        ' Implements the interface's getProductData under a different name. Callers going through
        ' ILorroTix use the name getProductData.
        Select Case DataType
            Case LorroTix.ProductDataTypes.ProgramOptionsData
                ' Program options go through EncodeProgramData, which also clears the changed
                ' flags when an image is produced.
                Return EncodeProgramData(CustomerProductDetails)
            Case LorroTix.ProductDataTypes.SmartHouseControlCommand
                Return EncodeSmartHouseData()
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Byte order is output, option, time. The stored bytes must be set by RequestSmartHouseControl
    ''' before this is called.
    ''' </summary>
    Private Function EncodeSmartHouseData() As Byte()
        ' An upper bound of 2 gives three elements, matching the 0 to 2 range that
        ' getAddressBlocks gives this data type.
        Dim SmartHouseControlArray(2) As Byte
        SmartHouseControlArray(0) = bytSmartHouseControlOutput
        SmartHouseControlArray(1) = bytSmartHouseControlOption
        SmartHouseControlArray(2) = bytSmartHouseControlTime
        Return SmartHouseControlArray
    End Function

    Private Function EncodeProgramData(ByVal CustomerProductDetails As clsCustomer) As Byte()
        Dim EncodedByteArray As Byte()
        ' Versions 25 and 26 use the older encoder, which adds the tune bytes itself. Only version
        ' 27 and later use the shifted layout.
        If CustomerProductDetails.Version >= LATEST_VERSION Then
            EncodedByteArray = EncodeProgramDataV27(CustomerProductDetails)
        Else
            EncodedByteArray = EncodeProgramDataV10(CustomerProductDetails)
        End If

        ' Changed flags are cleared only once an image exists. When encoding fails they are left
        ' as they were.
        If EncodedByteArray IsNot Nothing Then
            ResetProductOptionsChanged()
        End If
        Return EncodedByteArray
    End Function

    ''' <summary>
    ''' Reads the customer's row and fills an image of PanelDataSize + 1 bytes for units below
    ''' version 27. It returns Nothing when the row cannot be read or a conversion fails. Bytes that
    ''' no field writes stay 0, because a new Byte array starts zeroed.
    ''' </summary>
    Private Function EncodeProgramDataV10(ByVal CustomerProductDetails As clsCustomer) As Byte()
        Dim ProgrammingDataArray As New DataTable
        Dim strWhere As String
        Dim drProgrammingData As DataRow
        Dim strID As String = CustomerProductDetails.CustomerID.ToString
        Dim strString As String
        Dim RecordsRetrieved As Boolean
        ' New Byte(n) allocates n + 1 elements, so the image covers indices 0 to PanelDataSize.
        ' Below version 25 that is 253 bytes (0 to 252), while the transferred blocks end at 251.
        Dim byteEncodedData() As Byte = New Byte(PanelDataSize) {}

        Try
            ' The customer ID from the parameter is concatenated into the query, so the row read
            ' matches CustomerProductDetails.
            strWhere = "SELECT * from tblMediCall WHERE CustomerID = " & strID
            ' When FillDataTable reports no data, the method returns Nothing without a message. If
            ' it reports success with no rows, Rows(0) throws, and the catch shows the error and
            ' returns Nothing.
            RecordsRetrieved = clsDatabase.FillDataTable(ProgrammingDataArray, strWhere)
            If RecordsRetrieved Then
                ' Only the first row returned for the customer is used. A NULL in any column read
                ' with CType, CByte or CBool throws and lands in the catch, so no image is
                ' produced. Identity and tune columns go through ToString, so a NULL there becomes
                ' an empty string instead.
                drProgrammingData = ProgrammingDataArray.Rows(0)

                ' Byte 0 takes the stored type value. CType to Byte throws for a value above 255,
                ' which ends the encode through the catch.
                byteEncodedData(0) = CType(drProgrammingData("ZensaVioType"), Byte)
                ' PadRight only lengthens, so a number longer than 20 characters is passed whole.
                ' A 12-character number gains 8 dashes to reach 20.
                strString = CType(drProgrammingData("Phone1"), String).PadRight(20, "-"c)
                ' Each number is padded with '-' to 20 characters, but the slots start only 10
                ' bytes apart (1, 11, 21, 31). Each byte therefore carries two characters, and the
                ' dashes fill the unused tail of a short number.
                PlacePhoneNoInMessage(byteEncodedData, 1, strString, 20)
                strString = CType(drProgrammingData("Phone2"), String).PadRight(20, "-"c)
                PlacePhoneNoInMessage(byteEncodedData, 11, strString, 20)
                strString = CType(drProgrammingData("Phone3"), String).PadRight(20, "-"c)
                PlacePhoneNoInMessage(byteEncodedData, 21, strString, 20)
                strString = CType(drProgrammingData("Phone4"), String).PadRight(20, "-"c)
                PlacePhoneNoInMessage(byteEncodedData, 31, strString, 20)
                ' The account is read as text. In this layout it starts at byte 41, below the
                ' device identities at 48.
                strString = CType(drProgrammingData("AccountNumber"), String)
                ' From version 26, non British DTMF accounts are padded to 4 digits. PadLeft only
                ' lengthens, so "12" becomes "0012" and longer strings pass unchanged.
                If (CustomerProductDetails.Version >= 26) AndAlso
                    (CustomerProductDetails.ProductModel <> LorroTix.ProductModels.MediAlarm3BritishDTMF) Then
                    strString = strString.PadLeft(4, "0"c)
                End If
                ' The account is placed at 41 with a width of 12, the same length the decoders use
                ' when reading a British DTMF account.
                PlaceStringInMessage(byteEncodedData, 41, strString, 12)
                ' For device n the type goes to 80 + n - 1 and the option to 96 + n - 1. Device 5,
                ' for example, has identity bytes 56 and 57, its type at 84 and its option at 100.
                For intCount As Integer = 1 To 16
                    ' Each identity is a string of binary digits filling 2 bytes. Device n sits at
                    ' 48 + 2 * (n - 1), so device 16 uses 78 and 79 and the type bytes start at
                    ' 80.
                    strString = drProgrammingData("Device" & intCount.ToString & "Identity").ToString
                    PlaceBinaryStringInMessage(byteEncodedData, 48 + ((intCount - 1) * 2), strString, 2)
                    byteEncodedData(80 + intCount - 1) = CByte(drProgrammingData("Device" & intCount.ToString & "Type"))
                    byteEncodedData(96 + intCount - 1) = CByte(drProgrammingData("Device" & intCount.ToString & "Option"))
                Next
                ' Input1 goes in the high nibble and Input2 in the low one. For example, Input1 =
                ' 2 and Input2 = 1 give 2 * 16 + 1 = 33 (&H21). Both must be 0 to 15. An Input1 of
                ' 16 or more makes the product exceed 255, the Byte conversion throws, and the
                ' catch returns Nothing.
                byteEncodedData(208) = CType(CType(drProgrammingData("Input1"), Integer) * 16, Byte)
                ' The low nibble is added with a checked Byte addition. A total past 255 throws
                ' and the catch returns Nothing; for example, Input1 = 15 (240) with Input2 = 16
                ' gives 256.
                byteEncodedData(208) += CType(drProgrammingData("Input2"), Byte)
                byteEncodedData(209) = CType(CType(drProgrammingData("Input3"), Integer) * 16, Byte)
                byteEncodedData(209) += CType(drProgrammingData("Input4"), Byte)
                byteEncodedData(210) = CType(CType(drProgrammingData("Output1"), Integer) * 16, Byte)
                byteEncodedData(210) += CType(drProgrammingData("Output2"), Byte)
                ' Output3 has only a high nibble; the low nibble of byte 211 is left at 0.
                byteEncodedData(211) = CType(CType(drProgrammingData("Output3"), Integer) * 16, Byte)
                ' Each Boolean is stored alone in bit 0 of its own byte through getBitValue. CBool
                ' throws on a NULL column, just as the byte reads do.
                byteEncodedData(212) = getBitValue(CBool(drProgrammingData("PrefCancelButton")), 0)
                byteEncodedData(213) = getBitValue(CBool(drProgrammingData("PrefCallKeys")), 0)
                ' CByte checks its range, so a stored value above 255 throws and the encode
                ' returns Nothing. This column holds the value offered as PrefExitTime, 10 to 60
                ' seconds.
                byteEncodedData(214) = CByte(drProgrammingData("PrefExit"))
                ' The PrefEntry column holds the value offered as PrefPreAlarmTime, 0 to 60
                ' seconds in steps of 10.
                byteEncodedData(215) = CByte(drProgrammingData("PrefEntry"))
                byteEncodedData(216) = getBitValue(CBool(drProgrammingData("PrefLockout")), 0)
                byteEncodedData(217) = CByte(drProgrammingData("PrefSupervision"))
                byteEncodedData(218) = CByte(drProgrammingData("PrefOverDueTimer"))
                byteEncodedData(219) = CByte(drProgrammingData("PrefInactivityTimer"))
                byteEncodedData(220) = getBitValue(CBool(drProgrammingData("PrefInactivityRestore")), 0)
                byteEncodedData(221) = getBitValue(CBool(drProgrammingData("PrefQuiet")), 0)
                ' PrefPhoneOption values 0 to 2 come from getOptionsList, where 2 is listed only
                ' from version 25.
                byteEncodedData(222) = CByte(drProgrammingData("PrefPhoneOption"))
                byteEncodedData(223) = CByte(drProgrammingData("PrefAnswerCall"))
                ' Eight call-back flags fill bytes 224 to 231, each written to bit 0 of its own
                ' byte.
                For intCount As Integer = 1 To 8
                    ' Call-back flag n goes to 224 + n - 1, so C8 lands at 231, the byte just
                    ' before PrefPABXTones.
                    byteEncodedData(224 + intCount - 1) =
                        getBitValue(CBool(drProgrammingData("PrefCallBackC" & intCount.ToString)), 0)
                Next intCount
                byteEncodedData(232) = getBitValue(CBool(drProgrammingData("PrefPABXTones")), 0)
                byteEncodedData(233) = CByte(drProgrammingData("PrefRingsDetected"))
                ' PrefCountry stores 0 to 4 for the display codes c1 to c5.
                byteEncodedData(234) = CByte(drProgrammingData("PrefCountry"))


                ' Below version 23, byte 235 holds a single flag in bit 0. From version 23 the
                ' same byte holds the options value 0 to 3 listed in getOptionsList. The decoders
                ' make the same split.
                If CustomerProductDetails.Version < 23 Then
                    byteEncodedData(235) = getBitValue(CBool(drProgrammingData("PrefUDLoad")), 0)
                Else
                    byteEncodedData(235) = CByte(drProgrammingData("PrefUDLoadOptions"))
                End If
                byteEncodedData(236) = getBitValue(CBool(drProgrammingData("PrefLineVoice")), 0)

                ' The SystemLightDimer column holds the value offered as SystemLightBrightness: 0
                ' off, 1 dimmed, 2 on.
                byteEncodedData(237) = CByte(drProgrammingData("SystemLightDimer"))
                byteEncodedData(238) = getBitValue(CBool(drProgrammingData("SystemListenPin")), 0)
                byteEncodedData(239) = CByte(drProgrammingData("SystemMicrophone"))
                byteEncodedData(240) = CByte(drProgrammingData("SystemSpeakerVolume"))
                byteEncodedData(241) = CByte(drProgrammingData("SystemLineBalance"))
                byteEncodedData(242) = CByte(drProgrammingData("SystemLineOutputLevel"))
                ' ReportZensaVioHelp holds a channel value from the ReportMainHelp list: 1 to 8
                ' for emergency, and from version 23 also 9 to 16 for call.
                byteEncodedData(243) = CByte(drProgrammingData("ReportZensaVioHelp"))
                byteEncodedData(244) = getBitValue(CBool(drProgrammingData("ReportManualTest")), 0)
                byteEncodedData(245) = CByte(drProgrammingData("ReportFirstTestCall"))
                byteEncodedData(246) = CByte(drProgrammingData("ReportTestCall"))
                byteEncodedData(247) = getBitValue(CBool(drProgrammingData("ReportRestores")), 0)
                byteEncodedData(248) = CByte(drProgrammingData("ReportMainsFail"))
                byteEncodedData(249) = getBitValue(CBool(drProgrammingData("ReportOpenClose")), 0)
                byteEncodedData(250) = CByte(drProgrammingData("ReportLowBattery"))
                byteEncodedData(251) = getBitValue(CBool(drProgrammingData("ReportLowBatteryDaily")), 0)
                ' Below version 25 the array ends at 252, and no tune bytes are written. The tune
                ' columns are not read at all.
                If CustomerProductDetails.Version >= 25 Then
                    ' Each tune is a tempo byte followed by a 50-character tune packed into the
                    ' next 25 bytes, repeating every 26 bytes (252/253, 278/279, 304/305). The
                    ' third tune therefore ends at 329, the last address of the version 25 block.
                    byteEncodedData(252) = CByte(drProgrammingData("TuneTempo1"))
                    byteEncodedData(278) = CByte(drProgrammingData("TuneTempo2"))
                    byteEncodedData(304) = CByte(drProgrammingData("TuneTempo3"))
                    PlaceStringInMessage(byteEncodedData, 253, drProgrammingData("Tune1").ToString, 50)
                    PlaceStringInMessage(byteEncodedData, 279, drProgrammingData("Tune2").ToString, 50)
                    PlaceStringInMessage(byteEncodedData, 305, drProgrammingData("Tune3").ToString, 50)
                End If

            Else
                ' A failed read returns Nothing without a message, unlike a conversion error,
                ' which is shown first.
                Return Nothing
            End If
        Catch ex As Exception
            ' The error text is shown to the user and Nothing is returned, so EncodeProgramData
            ' leaves the changed flags as they were.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            Return Nothing
        End Try
        Return byteEncodedData
    End Function

    ''' <summary>
    ''' Encodes version 27 and later units into a fixed 351-byte image. The fields and their
    ''' encodings match the older encoder, only at shifted offsets. Byte 255 has no version 23
    ''' split, since every unit here is past 23, and the tunes are always written.
    ''' </summary>
    Private Function EncodeProgramDataV27(ByVal CustomerProductDetails As clsCustomer) As Byte()
        Dim ProgrammingDataArray As New DataTable
        Dim strWhere As String
        Dim drProgrammingData As DataRow
        Dim strID As String = CustomerProductDetails.CustomerID.ToString
        Dim strString As String
        Dim RecordsRetrieved As Boolean
        ' The version 27 image has indices 0 to 350. Its layout is the older one shifted: phone
        ' slots grow from 20 to 30 characters, so everything from the account number onward moves
        ' up by 20 bytes. The account moves from 41 to 61, device identities from 48 to 68, inputs
        ' from 208 to 228 and the first tune tempo from 252 to 272.
        Dim byteEncodedData() As Byte = New Byte(350) {}

        Try
            strWhere = "SELECT * from tblMediCall WHERE CustomerID = " & strID
            ' Handled the same way as in the older encoder: a False result returns Nothing without
            ' a message, and an empty table makes Rows(0) throw into the catch.
            RecordsRetrieved = clsDatabase.FillDataTable(ProgrammingDataArray, strWhere)
            If RecordsRetrieved Then
                drProgrammingData = ProgrammingDataArray.Rows(0)

                byteEncodedData(0) = CType(drProgrammingData("ZensaVioType"), Byte)
                ' A number of up to 30 characters fits the slot. A 10-character number gains 20
                ' dashes.
                strString = CType(drProgrammingData("Phone1"), String).PadRight(30, "-"c)
                ' Here the slots are 30 characters wide and start 15 bytes apart (1, 16, 31, 46),
                ' again two characters per byte.
                PlacePhoneNoInMessage(byteEncodedData, 1, strString, 30)
                strString = CType(drProgrammingData("Phone2"), String).PadRight(30, "-"c)
                PlacePhoneNoInMessage(byteEncodedData, 16, strString, 30)
                strString = CType(drProgrammingData("Phone3"), String).PadRight(30, "-"c)
                PlacePhoneNoInMessage(byteEncodedData, 31, strString, 30)
                strString = CType(drProgrammingData("Phone4"), String).PadRight(30, "-"c)
                PlacePhoneNoInMessage(byteEncodedData, 46, strString, 30)
                ' Padding is applied for every model here. A British DTMF account, which starts as
                ' twelve zeros, is already longer than 4 and is left as it is.
                strString = CType(drProgrammingData("AccountNumber"), String).PadLeft(4, "0"c)
                ' The account moves from 41 to 61 and keeps the width of 12.
                PlaceStringInMessage(byteEncodedData, 61, strString, 12)
                For intCount As Integer = 1 To 16
                    strString = drProgrammingData("Device" & intCount.ToString & "Identity").ToString
                    ' Device n identity sits at 68 + 2 * (n - 1); types follow at 100 and options
                    ' at 116.
                    PlaceBinaryStringInMessage(byteEncodedData, 68 + ((intCount - 1) * 2), strString, 2)
                    ' The device n type goes to 100 + n - 1 (100 to 115) and the option to 116 + n
                    ' - 1 (116 to 131). Device 16's option at 131 is the last byte of the first
                    ' transferred block.
                    byteEncodedData(100 + intCount - 1) = CByte(drProgrammingData("Device" & intCount.ToString & "Type"))
                    byteEncodedData(116 + intCount - 1) =
                        CByte(drProgrammingData("Device" & intCount.ToString & "Option"))
                Next
                ' Nibble packing works as in the older layout; for example, Input3 = 1 and Input4
                ' = 0 put 16 (&H10) into byte 229.
                byteEncodedData(228) = CType(CType(drProgrammingData("Input1"), Integer) * 16, Byte)
                byteEncodedData(228) += CType(drProgrammingData("Input2"), Byte)
                byteEncodedData(229) = CType(CType(drProgrammingData("Input3"), Integer) * 16, Byte)
                byteEncodedData(229) += CType(drProgrammingData("Input4"), Byte)
                byteEncodedData(230) = CType(CType(drProgrammingData("Output1"), Integer) * 16, Byte)
                byteEncodedData(230) += CType(drProgrammingData("Output2"), Byte)
                ' As in the older layout, the low nibble of byte 231 is left at 0.
                byteEncodedData(231) = CType(CType(drProgrammingData("Output3"), Integer) * 16, Byte)
                byteEncodedData(232) = getBitValue(CBool(drProgrammingData("PrefCancelButton")), 0)
                byteEncodedData(233) = getBitValue(CBool(drProgrammingData("PrefCallKeys")), 0)
                byteEncodedData(234) = CByte(drProgrammingData("PrefExit"))
                byteEncodedData(235) = CByte(drProgrammingData("PrefEntry"))
                byteEncodedData(236) = getBitValue(CBool(drProgrammingData("PrefLockout")), 0)
                byteEncodedData(237) = CByte(drProgrammingData("PrefSupervision"))
                byteEncodedData(238) = CByte(drProgrammingData("PrefOverDueTimer"))
                byteEncodedData(239) = CByte(drProgrammingData("PrefInactivityTimer"))
                byteEncodedData(240) = getBitValue(CBool(drProgrammingData("PrefInactivityRestore")), 0)
                byteEncodedData(241) = getBitValue(CBool(drProgrammingData("PrefQuiet")), 0)
                byteEncodedData(242) = CByte(drProgrammingData("PrefPhoneOption"))
                byteEncodedData(243) = CByte(drProgrammingData("PrefAnswerCall"))
                ' Call-back flags C1 to C8 fill bytes 244 to 251.
                For intCount As Integer = 1 To 8
                    byteEncodedData(244 + intCount - 1) =
                        getBitValue(CBool(drProgrammingData("PrefCallBackC" & intCount.ToString)), 0)
                Next intCount
                ' From here on, the older offsets are shifted by exactly 20: PABX tones move from
                ' 232 to 252, country from 234 to 254, and low battery daily from 251 to 271.
                byteEncodedData(252) = getBitValue(CBool(drProgrammingData("PrefPABXTones")), 0)
                byteEncodedData(253) = CByte(drProgrammingData("PrefRingsDetected"))
                byteEncodedData(254) = CByte(drProgrammingData("PrefCountry"))
                ' Written as a byte with no version check, because this encoder only serves units
                ' from version 27.
                byteEncodedData(255) = CByte(drProgrammingData("PrefUDLoadOptions"))
                byteEncodedData(256) = getBitValue(CBool(drProgrammingData("PrefLineVoice")), 0)
                byteEncodedData(257) = CByte(drProgrammingData("SystemLightDimer"))
                byteEncodedData(258) = getBitValue(CBool(drProgrammingData("SystemListenPin")), 0)
                byteEncodedData(259) = CByte(drProgrammingData("SystemMicrophone"))
                byteEncodedData(260) = CByte(drProgrammingData("SystemSpeakerVolume"))
                byteEncodedData(261) = CByte(drProgrammingData("SystemLineBalance"))
                byteEncodedData(262) = CByte(drProgrammingData("SystemLineOutputLevel"))
                byteEncodedData(263) = CByte(drProgrammingData("ReportZensaVioHelp"))
                byteEncodedData(264) = getBitValue(CBool(drProgrammingData("ReportManualTest")), 0)
                byteEncodedData(265) = CByte(drProgrammingData("ReportFirstTestCall"))
                byteEncodedData(266) = CByte(drProgrammingData("ReportTestCall"))
                byteEncodedData(267) = getBitValue(CBool(drProgrammingData("ReportRestores")), 0)
                byteEncodedData(268) = CByte(drProgrammingData("ReportMainsFail"))
                byteEncodedData(269) = getBitValue(CBool(drProgrammingData("ReportOpenClose")), 0)
                byteEncodedData(270) = CByte(drProgrammingData("ReportLowBattery"))
                byteEncodedData(271) = getBitValue(CBool(drProgrammingData("ReportLowBatteryDaily")), 0)
                ' Same tune pattern shifted by 20 bytes: 272/273, 298/299, 324/325. The third tune
                ' ends at 349, the last address of the version 27 second block.
                byteEncodedData(272) = CByte(drProgrammingData("TuneTempo1"))
                byteEncodedData(298) = CByte(drProgrammingData("TuneTempo2"))
                byteEncodedData(324) = CByte(drProgrammingData("TuneTempo3"))
                ' Each tune takes its tempo byte plus 25 bytes. Tune 1 spans 273 to 297, tune 2
                ' spans 299 to 323 and tune 3 spans 325 to 349.
                PlaceStringInMessage(byteEncodedData, 273, drProgrammingData("Tune1").ToString, 50)
                PlaceStringInMessage(byteEncodedData, 299, drProgrammingData("Tune2").ToString, 50)
                PlaceStringInMessage(byteEncodedData, 325, drProgrammingData("Tune3").ToString, 50)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            Return Nothing
        End Try
        Return byteEncodedData
    End Function

    ''' <summary>
    ''' Implements UpdateProductData. The cast to Byte() happens outside any Try, so data of another
    ''' type throws to the caller instead of reaching the decoder's message box.
    ''' </summary>
    Friend Sub DecodeData(ByVal CustomerProductDetails As clsCustomer, ByVal ProductDataType As LorroTix.ProductDataTypes,
                          ByVal Data As Object) Implements ILorroTix.UpdateProductData
        Select Case ProductDataType
            Case LorroTix.ProductDataTypes.ProgramOptionsData
                ' As when encoding, versions 25 and 26 take the older decoder. Data types other
                ' than program options are ignored.
                If CustomerProductDetails.Version >= LATEST_VERSION Then
                    DecodeProgramDataV27(CustomerProductDetails, CType(Data, Byte()))
                Else
                    DecodeProgramDataV10(CustomerProductDetails, CType(Data, Byte()))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Writes a received image from a unit below version 27 into the customer's row. Every offset
    ''' here must match EncodeProgramDataV10, or fields are read from the wrong bytes.
    ''' </summary>
    Private Sub DecodeProgramDataV10(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        Dim ProgrammingData As New DataTable
        Dim ProgrammingDataRow As DataRow
        Dim intCount As Integer
        Dim blnUseAccountPadding As Boolean
        Dim bytAccountLength As Byte
        Dim strBinaryValue, strField, strCustomerID As String
        Dim ArrayList As New List(Of String)
        Dim strSQL As String
        ' The encoder object wraps the received bytes. Each getNewSQL call is given a column, an
        ' offset, an option index and the current row, the same stored-value and index pairing
        ' that CheckString gets for the account and identities.
        Dim SQLEncoder As New clsSQLEncoder(ProductData)
        Dim DatabaseError As Boolean

        'Reset screen changed items array
        ResetProductOptionsChanged()
        ' The row is selected and updated by cCustomer's ID. CustomerProductDetails supplies only
        ' the model and the version here.
        strCustomerID = cCustomer.CustomerID.ToString

        ' The UPDATE is built in full before anything is written. An exception while reading the
        ' image therefore leaves the stored row as it was.
        Try
            strSQL = "SELECT * from tblMediCall WHERE CustomerID = " & strCustomerID
            ' If the row cannot be read, no UPDATE is built and DatabaseError is set. The list
            ' passed to ExecuteSQLUpdateStatement below is then empty.
            If clsDatabase.FillDataTable(ProgrammingData, strSQL) Then
                ProgrammingDataRow = ProgrammingData.Rows(0)
                strSQL = "UPDATE tblMediCall SET "
                strSQL &= SQLEncoder.getNewSQLByte("ZensavioType", 0, ProductOption.ZensaVioType, ProgrammingDataRow)
                ' The literal 1 to 4 passed as option indices equal ProductOption.Phone1 to Phone4
                ' only because ZensaVioType is 0 and the phones follow it directly.
                strSQL &=
                    SQLEncoder.getNewSQLPhoneNumberString("Phone1", 1, 20, 1, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLPhoneNumberString("Phone2", 11, 20, 2, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLPhoneNumberString("Phone3", 21, 20, 3, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLPhoneNumberString("Phone4", 31, 20, 4, ProgrammingDataRow)
                'Use a 4 digit automatic account number with Contact ID
                If CustomerProductDetails.ProductModel = LorroTix.ProductModels.MediAlarm3BritishDTMF Then
                    blnUseAccountPadding = False
                    bytAccountLength = 12
                Else
                    blnUseAccountPadding = True
                    bytAccountLength = 4
                End If
                ' The decoded account is compared with the stored one through CheckString. Single
                ' quotes are then doubled because the value goes inside a quoted literal in
                ' hand-built SQL.
                strSQL &= "AccountNumber = '" & Replace(CheckData.CheckString(getZensaVioClientAccountNumberString(ProductData, 41,
                                                      bytAccountLength, blnUseAccountPadding),
                                                                      CType(ProgrammingDataRow("AccountNumber"), String),
                                                                      ProductOption.AccountNumber), "'", "''") & "', "
                For intCount = 1 To 16
                    strField = "Device" & intCount.ToString & "Identity"
                    ' Two bytes give a 16-character binary string, which is why the unprogrammed
                    ' test compares against sixteen zeros.
                    strBinaryValue = getBinaryString(ProductData, 48 + ((intCount - 1) * 2), 2)
                    ' A slot whose identity bits are all zero is stored as an empty string, so an
                    ' unprogrammed device shows blank instead of sixteen zeros.
                    If strBinaryValue = "0000000000000000" Then
                        strBinaryValue = ""
                    End If
                    ' Device n's identity uses option index Device1Identity + n - 1, so device 1
                    ' maps to 6 and device 16 to 21.
                    strSQL &= strField & " = '" & CheckData.CheckString(strBinaryValue, CType(ProgrammingDataRow(strField), String),
                                                                        ProductOption.Device1Identity + intCount - 1) & "', "
                    ' The type and option offsets mirror the encoder: 80 + n - 1 and 96 + n - 1.
                    strSQL &=
                        SQLEncoder.getNewSQLByte("Device" & intCount.ToString & "Type", 80 + intCount - 1,
                                                 ProductOption.Device1Type + intCount - 1, ProgrammingDataRow)
                    strSQL &=
                        SQLEncoder.getNewSQLByte("Device" & intCount.ToString & "Option", 96 + intCount - 1,
                                                 ProductOption.Device1Option + intCount - 1, ProgrammingDataRow)
                Next intCount
                ' Nibble flag 1 reads the high half and 0 the low half, matching the encoder: &H21
                ' gives Input1 = 2 and Input2 = 1.
                strSQL &= SQLEncoder.getNewSQLNibble("Input1", 208, 1, ProductOption.Input1, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLNibble("Input2", 208, 0, ProductOption.Input2, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLNibble("Input3", 209, 1, ProductOption.Input3, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLNibble("Input4", 209, 0, ProductOption.Input4, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLNibble("Output1", 210, 1, ProductOption.Output1, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLNibble("Output2", 210, 0, ProductOption.Output2, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLNibble("Output3", 211, 1, ProductOption.Output3, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLBoolean("PrefCancelButton", 212, 0, ProductOption.PrefCancelButton,
                                                ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLBoolean("PrefCallKeys", 213, 0, ProductOption.PrefCallKeys, ProgrammingDataRow)
                ' Column and option names differ in several pairs: PrefExit goes with
                ' PrefExitTime, PrefEntry with PrefPreAlarmTime, SystemLightDimer with
                ' SystemLightBrightness, ReportZensaVioHelp with ReportMainHelp, and
                ' ReportFirstTestCall with ReportNextTestCallTime. The option index passed is what
                ' ties each column to its page.
                strSQL &= SQLEncoder.getNewSQLByte("PrefExit", 214, ProductOption.PrefExitTime, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("PrefEntry", 215, ProductOption.PrefPreAlarmTime, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLBoolean("PrefLockout", 216, 0, ProductOption.PrefLockout, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("PrefSupervision", 217, ProductOption.PrefSupervision, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("PrefOverDueTimer", 218, ProductOption.PrefOverDueTimer, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("PrefInactivityTimer", 219, ProductOption.PrefInactivityTimer,
                                             ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLBoolean("PrefInactivityRestore", 220, 0,
                                                ProductOption.PrefInactivityRestore, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLBoolean("PrefQuiet", 221, 0, ProductOption.PrefQuiet, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("PrefPhoneOption", 222, ProductOption.PrefPhoneOption,
                                             ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("PrefAnswerCall", 223, ProductOption.PrefAnswerCall,
                                                   ProgrammingDataRow)
                For intCount = 1 To 8
                    ' Call-back flag n reads bit 0 of byte 224 + n - 1 and uses option index
                    ' PrefCallBackC1 + n - 1, that is 73 to 80.
                    strSQL &= SQLEncoder.getNewSQLBoolean("PrefCallBackC" & intCount.ToString, 224 + intCount - 1, 0,
                                                          ProductOption.PrefCallBackC1 + intCount - 1,
                                                          ProgrammingDataRow)
                Next intCount
                strSQL &= SQLEncoder.getNewSQLBoolean("PrefPABXTones", 232, 0, ProductOption.PrefPabxTones,
                                                      ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("PrefRingsDetected", 233, ProductOption.PrefRingsDetected,
                                             ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("PrefCountry", 234, ProductOption.PrefCountry, ProgrammingDataRow)
                ' The same version 23 split as the encoder: a flag before it, the options byte
                ' from it.
                If CustomerProductDetails.Version < 23 Then
                    strSQL &= SQLEncoder.getNewSQLBoolean("PrefUDLoad", 235, 0, ProductOption.PrefUDLoad,
                                                          ProgrammingDataRow)
                Else
                    ' Both branches use the PrefUDLoad index, so the flag and the options value
                    ' share one changed-item slot.
                    strSQL &= SQLEncoder.getNewSQLByte("PrefUDLoadOptions", 235, ProductOption.PrefUDLoad,
                                                       ProgrammingDataRow)
                End If
                strSQL &= SQLEncoder.getNewSQLBoolean("PrefLineVoice", 236, 0, ProductOption.PrefLineVoice,
                                                      ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("SystemLightDimer", 237, ProductOption.SystemLightBrightness,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLBoolean("SystemListenPin", 238, 0, ProductOption.SystemListenPin,
                                                      ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("SystemMicrophone", 239, ProductOption.SystemMicrophone,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("SystemSpeakerVolume", 240, ProductOption.SystemSpeakerVolume,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("SystemLineBalance", 241, ProductOption.SystemLineBalance,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("SystemLineOutputLevel", 242, ProductOption.SystemLineOutputLevel,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("ReportZensaVioHelp", 243, ProductOption.ReportMainHelp,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLBoolean("ReportManualTest", 244, 0, ProductOption.ReportManualTest,
                                                      ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("ReportFirstTestCall", 245, ProductOption.ReportNextTestCallTime,
                                                   ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("ReportTestCall", 246, ProductOption.ReportTestCallTime, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLBoolean("ReportRestores", 247, 0, ProductOption.ReportRestores,
                                                      ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("ReportMainsFail", 248, ProductOption.ReportMainsFail,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("ReportOpenClose", 249, ProductOption.ReportOpenClose,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("ReportLowBattery", 250, ProductOption.ReportLowBattery,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLBoolean("ReportLowBatteryDaily", 251, 0, ProductOption.ReportLowBatteryDaily,
                                                      ProgrammingDataRow)
                ' Tunes use the phone-number reader, the same two-characters-per-byte packing. The
                ' offsets must stay 252/253, 278/279 and 304/305.
                If CustomerProductDetails.Version >= 25 Then
                    ' The tempos are read from 252, 278 and 304, each the byte just before its
                    ' tune.
                    strSQL &= SQLEncoder.getNewSQLByte("TuneTempo1", 252, ProductOption.TuneTempo1, ProgrammingDataRow)
                    strSQL &= SQLEncoder.getNewSQLByte("TuneTempo2", 278, ProductOption.TuneTempo2, ProgrammingDataRow)
                    strSQL &= SQLEncoder.getNewSQLByte("TuneTempo3", 304, ProductOption.TuneTempo3, ProgrammingDataRow)
                    ' The length 50 is the tune's character count, the same value the encoder
                    ' passes to PlaceStringInMessage.
                    strSQL &=
                        SQLEncoder.getNewSQLPhoneNumberString("Tune1", 253, 50, ProductOption.Tune1, ProgrammingDataRow)
                    strSQL &=
                        SQLEncoder.getNewSQLPhoneNumberString("Tune2", 279, 50, ProductOption.Tune2, ProgrammingDataRow)
                    strSQL &=
                        SQLEncoder.getNewSQLPhoneNumberString("Tune3", 305, 50, ProductOption.Tune3, ProgrammingDataRow)

                End If

                ' Every fragment ends in ", ", so removing the last two characters drops the final
                ' separator before WHERE. Any new fragment must keep that ending.
                strSQL = strSQL.Remove(strSQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                ' The single statement is queued in the list that ExecuteSQLUpdateStatement runs.
                ArrayList.Add(strSQL)
            Else
                DatabaseError = True
            End If
            ' A False result from the update sets DatabaseError, the same flag as a failed read,
            ' so both end in one message.
            If Not clsDatabase.ExecuteSQLUpdateStatement(ArrayList) Then
                DatabaseError = True
            End If
            ' A missing row and a failed update both end here with the same message.
            If DatabaseError Then
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If
        Catch ex As Exception
            ' Exceptions thrown by ExecuteSQLUpdateStatement also land here and are shown with
            ' their own text, not the update-failed message.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try
    End Sub

    ''' <summary>
    ''' Writes a received version 27 image into the customer's row. Offsets must match
    ''' EncodeProgramDataV27, which are the older ones shifted by 20 from the account number on.
    ''' </summary>
    Private Sub DecodeProgramDataV27(ByVal CustomerProductDetails As clsCustomer, ByVal ProductData() As Byte)
        Dim ProgrammingData As New DataTable
        Dim ProgrammingDataRow As DataRow
        Dim intCount As Integer
        Dim blnUseAccountPadding As Boolean
        Dim bytAccountLength As Byte
        Dim strBinaryValue, strField, strCustomerID As String
        Dim ArrayList As New List(Of String)
        Dim strSQL As String
        Dim SQLEncoder As New clsSQLEncoder(ProductData)
        Dim DatabaseError As Boolean

        'Reset screen changed items array
        ResetProductOptionsChanged()
        strCustomerID = cCustomer.CustomerID.ToString

        Try
            strSQL = "SELECT * from tblMediCall WHERE CustomerID = " & strCustomerID
            If clsDatabase.FillDataTable(ProgrammingData, strSQL) Then
                ProgrammingDataRow = ProgrammingData.Rows(0)
                strSQL = "UPDATE tblMediCall SET "
                strSQL &= SQLEncoder.getNewSQLByte("ZensavioType", 0, ProductOption.ZensaVioType, ProgrammingDataRow)
                ' The phone slots are 30 characters at 1, 16, 31 and 46. The literals 1 to 4 are
                ' again ProductOption.Phone1 to Phone4.
                strSQL &=
                    SQLEncoder.getNewSQLPhoneNumberString("Phone1", 1, 30, 1, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLPhoneNumberString("Phone2", 16, 30, 2, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLPhoneNumberString("Phone3", 31, 30, 3, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLPhoneNumberString("Phone4", 46, 30, 4, ProgrammingDataRow)
                'Use a 4 digit automatic account number with Contact ID
                If CustomerProductDetails.ProductModel = LorroTix.ProductModels.MediAlarm3BritishDTMF Then
                    blnUseAccountPadding = False
                    bytAccountLength = 12
                Else
                    blnUseAccountPadding = True
                    bytAccountLength = 4
                End If
                ' The account is read from 61, with the same model-dependent length and padding as
                ' the older layout.
                strSQL &= "AccountNumber = '" & Replace(CheckData.CheckString(getZensaVioClientAccountNumberString(ProductData, 61,
                                                      bytAccountLength, blnUseAccountPadding),
                                                                      CType(ProgrammingDataRow("AccountNumber"), String),
                                                                      ProductOption.AccountNumber), "'", "''") & "', "
                For intCount = 1 To 16
                    strField = "Device" & intCount.ToString & "Identity"
                    ' Identities start at 68 + 2 * (n - 1), so device 16 reads 98 and 99, just
                    ' before the type bytes at 100.
                    strBinaryValue = getBinaryString(ProductData, 68 + ((intCount - 1) * 2), 2)
                    If strBinaryValue = "0000000000000000" Then
                        strBinaryValue = ""
                    End If
                    strSQL &= strField & " = '" & CheckData.CheckString(strBinaryValue, CType(ProgrammingDataRow(strField), String),
                                                                        ProductOption.Device1Identity + intCount - 1) & "', "
                    ' Types at 100 + n - 1 and options at 116 + n - 1, matching
                    ' EncodeProgramDataV27.
                    strSQL &=
                        SQLEncoder.getNewSQLByte("Device" & intCount.ToString & "Type", 100 + intCount - 1,
                                                 ProductOption.Device1Type + intCount - 1, ProgrammingDataRow)
                    strSQL &=
                        SQLEncoder.getNewSQLByte("Device" & intCount.ToString & "Option", 116 + intCount - 1,
                                                 ProductOption.Device1Option + intCount - 1, ProgrammingDataRow)
                Next intCount
                ' The nibbles sit at 228 to 231, shifted by 20 from the older 208 to 211.
                strSQL &= SQLEncoder.getNewSQLNibble("Input1", 228, 1, ProductOption.Input1, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLNibble("Input2", 228, 0, ProductOption.Input2, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLNibble("Input3", 229, 1, ProductOption.Input3, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLNibble("Input4", 229, 0, ProductOption.Input4, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLNibble("Output1", 230, 1, ProductOption.Output1, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLNibble("Output2", 230, 0, ProductOption.Output2, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLNibble("Output3", 231, 1, ProductOption.Output3, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLBoolean("PrefCancelButton", 232, 0, ProductOption.PrefCancelButton,
                                                ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLBoolean("PrefCallKeys", 233, 0, ProductOption.PrefCallKeys, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("PrefExit", 234, ProductOption.PrefExitTime, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("PrefEntry", 235, ProductOption.PrefPreAlarmTime, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLBoolean("PrefLockout", 236, 0, ProductOption.PrefLockout, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("PrefSupervision", 237, ProductOption.PrefSupervision, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("PrefOverDueTimer", 238, ProductOption.PrefOverDueTimer, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("PrefInactivityTimer", 239, ProductOption.PrefInactivityTimer,
                                             ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLBoolean("PrefInactivityRestore", 240, 0,
                                                ProductOption.PrefInactivityRestore, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLBoolean("PrefQuiet", 241, 0, ProductOption.PrefQuiet, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("PrefPhoneOption", 242, ProductOption.PrefPhoneOption,
                                             ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("PrefAnswerCall", 243, ProductOption.PrefAnswerCall,
                                                   ProgrammingDataRow)
                For intCount = 1 To 8
                    ' Call-back flags are read from 244 to 251.
                    strSQL &= SQLEncoder.getNewSQLBoolean("PrefCallBackC" & intCount.ToString, 244 + intCount - 1, 0,
                                                          ProductOption.PrefCallBackC1 + intCount - 1,
                                                          ProgrammingDataRow)
                Next intCount
                strSQL &= SQLEncoder.getNewSQLBoolean("PrefPABXTones", 252, 0, ProductOption.PrefPabxTones,
                                                      ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("PrefRingsDetected", 253, ProductOption.PrefRingsDetected,
                                             ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("PrefCountry", 254, ProductOption.PrefCountry, ProgrammingDataRow)
                ' No version 23 branch here: every unit on this path is at least version 27, so
                ' byte 255 is always read as the options value.
                strSQL &= SQLEncoder.getNewSQLByte("PrefUDLoadOptions", 255, ProductOption.PrefUDLoad,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLBoolean("PrefLineVoice", 256, 0, ProductOption.PrefLineVoice,
                                                      ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("SystemLightDimer", 257, ProductOption.SystemLightBrightness,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLBoolean("SystemListenPin", 258, 0, ProductOption.SystemListenPin,
                                                      ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("SystemMicrophone", 259, ProductOption.SystemMicrophone,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("SystemSpeakerVolume", 260, ProductOption.SystemSpeakerVolume,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("SystemLineBalance", 261, ProductOption.SystemLineBalance,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("SystemLineOutputLevel", 262, ProductOption.SystemLineOutputLevel,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("ReportZensaVioHelp", 263, ProductOption.ReportMainHelp,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLBoolean("ReportManualTest", 264, 0, ProductOption.ReportManualTest,
                                                      ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("ReportFirstTestCall", 265, ProductOption.ReportNextTestCallTime,
                                                   ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLByte("ReportTestCall", 266, ProductOption.ReportTestCallTime, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLBoolean("ReportRestores", 267, 0, ProductOption.ReportRestores,
                                                      ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("ReportMainsFail", 268, ProductOption.ReportMainsFail,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("ReportOpenClose", 269, ProductOption.ReportOpenClose,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("ReportLowBattery", 270, ProductOption.ReportLowBattery,
                                                   ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLBoolean("ReportLowBatteryDaily", 271, 0, ProductOption.ReportLowBatteryDaily,
                                                      ProgrammingDataRow)
                ' Tunes are read for every unit on this path, shifted by 20: tempos at 272, 298
                ' and 324, and tunes from 273, 299 and 325.
                strSQL &= SQLEncoder.getNewSQLByte("TuneTempo1", 272, ProductOption.TuneTempo1, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("TuneTempo2", 298, ProductOption.TuneTempo2, ProgrammingDataRow)
                strSQL &= SQLEncoder.getNewSQLByte("TuneTempo3", 324, ProductOption.TuneTempo3, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLPhoneNumberString("Tune1", 273, 50, ProductOption.Tune1, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLPhoneNumberString("Tune2", 299, 50, ProductOption.Tune2, ProgrammingDataRow)
                strSQL &=
                    SQLEncoder.getNewSQLPhoneNumberString("Tune3", 325, 50, ProductOption.Tune3, ProgrammingDataRow)

                ' As in the older decoder, the trailing separator is removed before the WHERE
                ' clause, so every fragment above must end in ", ".
                strSQL = strSQL.Remove(strSQL.Length - 2) & " WHERE CustomerID = " & strCustomerID
                ArrayList.Add(strSQL)
            Else
                DatabaseError = True
            End If
            If Not clsDatabase.ExecuteSQLUpdateStatement(ArrayList) Then
                DatabaseError = True
            End If
            If DatabaseError Then
                MsgBox("Update database failed.", MsgBoxStyle.Critical, "Update")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
        End Try
    End Sub
#Region "Program Options"
    ''' <summary>
    ''' Order matters. The decoders compute indices as Device1Identity + n - 1 and PrefCallBackC1 +
    ''' n - 1, and pass 1 to 4 for the phones. New members therefore go just before NumberOfItems,
    ''' which sizes the changed-item reset.
    ''' </summary>
    Public Enum ProductOption
        'Required parameters for LorroTix code.
        ZensaVioType                   'Byte
        ''' <summary>
        ''' Phone1 to Phone4 have values 1 to 4, the literal indices the decoders pass.
        ''' </summary>
        Phone1                          'String
        Phone2                          'String
        Phone3                          'String
        Phone4                          'String
        ''' <summary>
        ''' AccountNumber has value 5, the index that CheckString receives for the account.
        ''' </summary>
        AccountNumber                   'String
        ''' <summary>
        ''' Device n identity has value 5 + n, so Device16Identity is 21. The decoders reach it as
        ''' Device1Identity + n - 1.
        ''' </summary>
        Device1Identity                 'Binary String
        Device2Identity                 'Binary String
        Device3Identity                 'Binary String
        Device4Identity                 'Binary String
        Device5Identity                 'Binary String
        Device6Identity                 'Binary String
        Device7Identity                 'Binary String
        Device8Identity                 'Binary String
        Device9Identity                 'Binary String
        Device10Identity                'Binary String
        Device11Identity                'Binary String
        Device12Identity                'Binary String
        Device13Identity                'Binary String
        Device14Identity                'Binary String
        Device15Identity                'Binary String
        Device16Identity                'Binary String
        ''' <summary>
        ''' Device1Type is 22 and Device16Type is 37.
        ''' </summary>
        Device1Type
        Device2Type
        Device3Type
        Device4Type
        Device5Type
        Device6Type
        Device7Type
        Device8Type
        Device9Type
        Device10Type
        Device11Type
        Device12Type
        Device13Type
        Device14Type
        Device15Type
        Device16Type
        ''' <summary>
        ''' Device1Option is 38 and Device16Option is 53.
        ''' </summary>
        Device1Option
        Device2Option
        Device3Option
        Device4Option
        Device5Option
        Device6Option
        Device7Option
        Device8Option
        Device9Option
        Device10Option
        Device11Option
        Device12Option
        Device13Option
        Device14Option
        Device15Option
        Device16Option
        ''' <summary>
        ''' Input1 is 54, and the nibble group ends with Output3 at 60.
        ''' </summary>
        Input1                          'English Code
        Input2                          'English Code
        Input3                          'English Code
        Input4                          'English Code
        Output1                         'English Code
        Output2                         'English Code
        Output3                         'English Code
        PrefCancelButton                'Boolean
        PrefCallKeys                    'Boolean
        PrefExitTime                    'English Code
        PrefPreAlarmTime                'English Code
        PrefLockout                     'Boolean
        PrefSupervision                 'English Code
        PrefOverDueTimer                'English Code
        PrefInactivityTimer             'English Code
        PrefInactivityRestore           'Boolean
        PrefQuiet                       'Boolean
        PrefPhoneOption                 'English Code
        PrefAnswerCall                  'English Code
        ''' <summary>
        ''' PrefCallBackC1 is 73 and PrefCallBackC8 is 80. The decoders add n - 1 to C1.
        ''' </summary>
        PrefCallBackC1
        PrefCallBackC2
        PrefCallBackC3
        PrefCallBackC4
        PrefCallBackC5
        PrefCallBackC6
        PrefCallBackC7
        PrefCallBackC8
        PrefPabxTones
        PrefRingsDetected
        PrefCountry
        ''' <summary>
        ''' PrefUDLoad indexes both the single flag and the options byte, at 235 or 255 depending on
        ''' layout.
        ''' </summary>
        PrefUDLoad                      'Boolean
        PrefLineVoice                   'Boolean
        SystemLightBrightness           'English Code
        SystemListenPin                 'Boolean
        SystemMicrophone                'English Code
        SystemSpeakerVolume             'English Code
        SystemLineBalance               'English Code
        SystemLineOutputLevel           'English Code
        ReportMainHelp                  'English Code
        ReportManualTest                'Boolean
        ReportNextTestCallTime          'English Code
        ReportTestCallTime              'English Code
        ReportRestores                  'Boolean
        ReportMainsFail                 'English Code
        ReportOpenClose                 'English Code
        ReportLowBattery                'English Code
        ReportLowBatteryDaily           'Boolean
        ''' <summary>
        ''' TuneTempo1 to TuneTempo3 are 101 to 103, and Tune1 to Tune3 are 104 to 106.
        ''' </summary>
        TuneTempo1                      'Byte
        TuneTempo2                      'Byte
        TuneTempo3                      'Byte
        Tune1
        Tune2
        Tune3
        ''' <summary>
        ''' Its value, 107, is the number of options declared before it, which is what
        ''' ResetProductOptionsChanged passes on.
        ''' </summary>
        NumberOfItems                   'NOT USED - THERE TO GIVE TOTAL NUMBER OF OPTIONS
    End Enum

    Public Enum ZensavioType
        MediAlarm = 17
        SecurityAlarm = 23
        British_DTMF = 19
    End Enum

    ''' <summary>
    ''' Each member is a one-bit mask, 2 raised to its bit number. Bit5 is &amp;H20 (32), and Bit0
    ''' Or Bit7 gives &amp;H81 (129).
    ''' </summary>
    Public Enum Bits As Integer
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
    ''' Returns the allowed stored values with display text. Keys are the values written to the
    ''' unit, not list positions. Options without a fixed list return Nothing.
    ''' </summary>
    Public Shared Function getOptionsList(ByVal CustomerProductDetails As clsCustomer,
                                           ByVal ProgrammingOption As ProductOption) _
        As List(Of KeyValuePair(Of Integer, String))
        ' The list is created before the Select, so every matched case returns a list, and only
        ' unmatched options return Nothing.
        Dim ListToReturn As New List(Of KeyValuePair(Of Integer, String))
        Select Case ProgrammingOption
            ' Exit time offers 10 to 60 seconds in steps of 10 and, unlike pre-alarm time, has no
            ' zero entry.
            Case ProductOption.PrefExitTime
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(10, "10 = 10 Seconds"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(20, "20 = 20 Seconds"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(30, "30 = 30 Seconds"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(40, "40 = 40 Seconds"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(50, "50 = 50 Seconds"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(60, "60 = 60 Seconds"))
            ' The value 0 is the same for every model; only its label changes.
            Case ProductOption.PrefPreAlarmTime
                If CustomerProductDetails.ProductModel = LorroTix.ProductModels.MediAlarm3ContactID Then
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "0 = No Entry Time"))
                Else
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "0 = No PreAlarm"))
                End If
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(10, "10 = 10 Seconds"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(20, "20 = 20 Seconds"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(30, "30 = 30 Seconds"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(40, "40 = 40 Seconds"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(50, "50 = 50 Seconds"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(60, "60 = 60 Seconds"))
            ' Answer-call time offers only 3, 6 or 9 minutes.
            Case ProductOption.PrefAnswerCall
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(3, "3 = 3 Minutes"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(6, "6 = 6 Minutes"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(9, "9 = 9 Minutes"))
            ' Rings detected runs from 2 to 9.
            Case ProductOption.PrefRingsDetected
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(2, "2 = 2 Rings"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(3, "3 = 3 Rings"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(4, "4 = 4 Rings"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(5, "5 = 5 Rings"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(6, "6 = 6 Rings"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(7, "7 = 7 Rings"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(8, "8 = 8 Rings"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(9, "9 = 9 Rings"))
            ' The stored value is one below the displayed code: 0 shows as c1.
            Case ProductOption.PrefCountry
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "c1 = Australia"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(1, "c2 = New Zealand"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(2, "c3 = Singapore, USA & Canada"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(3, "c4 = UK & Europe"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(4, "c5 = Country 5"))

            ' Values 0 and 1 are offered for every version.
            Case ProductOption.PrefPhoneOption
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "0 = Alternates between the programmed phone numbers"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(1, "1 = Priority to base station phones"))
                ' Option 2 is offered only from version 25.
                If CustomerProductDetails.Version >= 25 Then
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(2, "2 = Priority ADSL report, then phone number"))
                End If


            ' Values 0 to 3 each combine the up/download setting with the DTMF setting, as the
            ' text shows. The stored byte takes the key.
            Case ProductOption.PrefUDLoad
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "0 = Udload enabled only in program mode, DTMF disabled"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(1, "1 = Udload enabled, DTMF enabled"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(2, "2 = Udload enabled only in program mode, DTMF enabled"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(3, "3 = Udload enabled, DTMF disabled"))

            ' Emergency channels use values 1 to 8, equal to the channel number.
            Case ProductOption.ReportMainHelp
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(1, "Ch1 = Emergency"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(2, "Ch2 = Emergency"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(3, "Ch3 = Emergency"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(4, "Ch4 = Emergency"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(5, "Ch5 = Emergency"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(6, "Ch6 = Emergency"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(7, "Ch7 = Emergency"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(8, "Ch8 = Emergency"))
                ' Call channels, values 9 to 16, are offered only from version 23.
                If CustomerProductDetails.Version >= 23 Then
                    ' Call channel n is stored as n + 8, so Ch3 Call is 11 and Ch8 Call is 16.
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(9, "Ch1 = Call"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(10, "Ch2 = Call"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(11, "Ch3 = Call"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(12, "Ch4 = Call"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(13, "Ch5 = Call"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(14, "Ch6 = Call"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(15, "Ch7 = Call"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(16, "Ch8 = Call"))
                End If
            ' Mains-fail reporting: 0 once, 1 every 4 hours, 2 every 24 hours.
            Case ProductOption.ReportMainsFail
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "0 = Report once only"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(1, "1 = Send every 4 hours"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(2, "2 = Send every 24 hours"))
            Case ProductOption.ReportLowBattery
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "0 = No Low Battery"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(1, "1 = Report Low Main Battery"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(2, "2 = Report Low Main and Detector Batteries"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(3, "3 = Report Low Detector Batteries"))

            Case ProductOption.SystemLightBrightness
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "0 = Off"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(1, "1 = Dimmed"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(2, "2 = On"))
            Case ProductOption.SystemMicrophone
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "0 = Insensitive"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(1, "1 = Sensitive 1"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(2, "2 = Sensitive 2"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(3, "3 = Sensitive 3"))

            Case ProductOption.SystemSpeakerVolume
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "0 = Quietest"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(1, "1 = Quiet"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(2, "2 = Loud"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(3, "3 = Loudest"))
            ' The four inputs share one list. Every entry is 0 to 2, inside the 4-bit nibble each
            ' input is packed into.
            Case ProductOption.Input1, ProductOption.Input2, ProductOption.Input3, ProductOption.Input4
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "d  = Disabled"))
                ' Ademco units from version 23 get two enabled states; every other case has a
                ' single enabled value of 1.
                If ((CustomerProductDetails.ProductModel = LorroTix.ProductModels.MediAlarm3Ademco) AndAlso
                    (CustomerProductDetails.Version >= 23)) Then
                    ' For Ademco from version 23, value 1 is E1 Emergency and value 2 is E7 Call.
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(1, "E1 = Emergency"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(2, "E7 = Call"))
                Else
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(1, "E = Enabled"))
                End If

            ' Output values 0 to 9 are minutes, with 0 meaning off.
            Case ProductOption.Output1, ProductOption.Output2, ProductOption.Output3
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "0 = Off"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(1, "1 = 1 Minute"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(2, "2 = 2 Minutes"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(3, "3 = 3 Minutes"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(4, "4 = 4 Minutes"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(5, "5 = 5 Minutes"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(6, "6 = 6 Minutes"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(7, "7 = 7 Minutes"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(8, "8 = 8 Minutes"))
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(9, "9 = 9 Minutes"))
                ' Toggle is value 10, which still fits the 4-bit nibble the outputs are packed
                ' into.
                ListToReturn.Add(New KeyValuePair(Of Integer, String)(10, "t = Toggles"))
            ' For Contact ID the codes move up by one from version 23 (Panic 23 to 24, Duress 24
            ' to 25, Answer 25 to 26, Delay Panic 26 to 27). The same stored number means a
            ' different option depending on the unit version. Entries are in display order, not
            ' key order.
            Case ProductOption.Device1Option
                ' Contact ID has its own codes. Only Device1Option and Device9Option have lists in
                ' this method; other device options reach Case Else and return Nothing.
                If CustomerProductDetails.ProductModel = LorroTix.ProductModels.MediAlarm3ContactID Then
                    If CustomerProductDetails.Version < 23 Then
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "Unprogrammed"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(23, "Pn = Panic"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(24, "du = Duress"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(26, "dP = Delay Panic"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(25, "An = Answer"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(30, "di = Dementia"))
                    Else
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "Unprogrammed"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(24, "Pn = Panic"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(25, "du = Duress"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(27, "dP = Delay Panic"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(26, "An = Answer"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(30, "di = Dementia"))
                        ' Doorbell codes 31 to 33 appear for Contact ID only from version 25.
                        If CustomerProductDetails.Version >= 25 Then
                            ListToReturn.Add(New KeyValuePair(Of Integer, String)(31, "b1 = Doorbell 1"))
                            ListToReturn.Add(New KeyValuePair(Of Integer, String)(32, "b2 = Doorbell 2"))
                            ListToReturn.Add(New KeyValuePair(Of Integer, String)(33, "b3 = Doorbell 3"))
                        End If
                    End If
                ElseIf CustomerProductDetails.Version < 23 Then
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "Unprogrammed"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(20, "H1 = Help"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(21, "C1 = Call"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(22, "rr = Restore"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(23, "Sc = Security"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(25, "An = Answer"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(30, "di = Dementia"))
                Else
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "Unprogrammed"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(20, "H1 = Help"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(21, "C1 = Call"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(22, "HC = Help-Call"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(23, "CH = Call-Help"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(24, "Sc = Security"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(26, "An = Answer"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(30, "di = Dementia"))
                    If CustomerProductDetails.Version >= 25 Then
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(31, "b1 = Doorbell 1"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(32, "b2 = Doorbell 2"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(33, "b3 = Doorbell 3"))
                    End If
                End If
            ' Fire, Alarm and Inactivity are offered for every model. Contact ID also offers Home
            ' (12) and Silent (13).
            Case ProductOption.Device9Option
                If CustomerProductDetails.ProductModel = LorroTix.ProductModels.MediAlarm3ContactID Then
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "Unprogrammed"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(10, "Fi = Fire"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(11, "Al = Alarm"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(12, "Ho = Home"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(13, "Si = Silent"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(30, "IA = Inactivity"))
                    If CustomerProductDetails.Version >= 25 Then
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(31, "b1 = Doorbell 1"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(32, "b2 = Doorbell 2"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(33, "b3 = Doorbell 3"))
                    End If
                Else
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(0, "Unprogrammed"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(10, "Fi = Fire"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(11, "Al = Alarm"))
                    ListToReturn.Add(New KeyValuePair(Of Integer, String)(30, "IA = Inactivity"))
                    If CustomerProductDetails.Version >= 25 Then
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(31, "b1 = Doorbell 1"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(32, "b2 = Doorbell 2"))
                        ListToReturn.Add(New KeyValuePair(Of Integer, String)(33, "b3 = Doorbell 3"))
                    End If
                End If

            ' Returning Nothing here, rather than an empty list, tells the caller the option has
            ' no fixed choices.
            Case Else
                Return Nothing
        End Select


        Return ListToReturn
    End Function

    Public Shared Function ProgramOptionsPrintText() As String
        Dim stringSharedBuilder As New System.Text.StringBuilder
        Return stringSharedBuilder.ToString
    End Function

    ''' <summary>
    ''' Display text for a Boolean option, using the E and d letters that the input list also uses.
    ''' </summary>
    Private Shared Function getBooleanPrintText(ByVal BooleanValue As Boolean) As String
        If BooleanValue Then
            Return "E - Enabled"
        Else
            Return "d - Disabled"
        End If
    End Function

    Public Shared Function getPrintOptionSelections(ByVal ProgrammingOption As ProductOption,
                                                    ByVal ProductModel As LorroTix.ProductModels) As Object()
        Return Nothing
    End Function
#End Region

End Class
