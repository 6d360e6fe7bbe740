''' <summary>
''' Declares what a product implementation must provide to its host: adding and deleting a
''' customer's product details, importing from a clsDatabaseImport, mapping an integer product ID to
''' a model, and listing address ranges for a comms function. getValue takes a ValueTypes key plus a
''' default, while product data is read and written per customer and data type as untyped objects.
''' Implementers also supply a Windows Forms control for a chosen page and expose version, account
''' and packet-length properties. They raise events asking the host to upload or download, hang up,
''' or close product pages.
''' </summary>
Public Interface ILorroTix

    Enum ValueTypes
        DirectConnectBaudRate
        DirectConnectReceiveTransmitGap
        ModemCommsReceiveTransmitGap
        ModemBaudRate
        ConstantCarrier
        AutoBaudRates
        PollRequest
        UDLCommsFunctionList
        ProductTime
    End Enum

    Function DeleteProductDetails(CustomerProductDetails As clsCustomer) As Boolean
    Function AddProductDetails(CustomerProductDetails As clsCustomer) As Boolean

    Function ImportOldDatabaseRecords(DatabaseImport As clsDatabaseImport) As Boolean

    Function MatchProductID(intProductID As Integer) As LorroTix.ProductModels

    Function getAddressBlocks(CustomerProductDetails As clsCustomer, CommsFunction As UDLCommsFunction) As List(Of AddressRange)

    Function getValue(ValueType As ValueTypes, DefaultValue As Object) As Object

    Function getProductData(CustomerProductDetails As clsCustomer, ProductDataType As LorroTix.ProductDataTypes) As Object
    Sub UpdateProductData(CustomerProductDetails As clsCustomer, ProductDataType As LorroTix.ProductDataTypes, Data As Object)

    Function getProductDetailsDisplay(DataForm As LorroTix.PagesToShow) As System.Windows.Forms.Control


    Sub CloseProductForms()
    Sub UpdateDatabaseFromPages()
    Sub RefreshFormData()

    Sub ResetProductOptionsChanged()

    ReadOnly Property DatabaseVersionMSB As Integer
    ReadOnly Property DatabaseVersionLSB As Integer
    ReadOnly Property LatestVersion As Integer
    ReadOnly Property ClientAccountNumber As String
    ReadOnly Property VerifyClientCode As Boolean
    ReadOnly Property MaximumPacketDataLength As Integer

    Property UploadCompleted As Boolean

    'Updown files interaction
    Event RequestUpDownload(UpDownloadFunction As clsCustomer.ZenritroCommsFunctions)
    Event RequestHangup()
    'Overlay Forms interaction
    Event RequestCloseProductPages()

End Interface
