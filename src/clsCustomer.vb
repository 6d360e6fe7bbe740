''' <summary>
''' Holds one customer's panel session state: database CustomerID, product model, panel version,
''' alarm phone numbers, callback and dial settings, connection flags and the requested comms
''' function, mostly through plain get/set properties. CheckPanelType resolves a product class for a
''' reported panel type and passes it back through its ByRef argument. It then calls
''' setProductId_Version to write the model and version to the customer's tblCustomer row.
''' CustomerID has to be set before that call, because it selects the row to update.
''' </summary>
Public Class clsCustomer

    Private intCustomerID As Integer
    Private oProductModel As LorroTix.ProductModels
    Private intPanelVersion As Double
    Private strAlarmPhoneNumber As String
    Private strAlarmPSTNPhoneNumber As String
    Private strAlarmCelularPhoneNumber As String
    Private blnFaxDefeat As Boolean             'IS Fax Defeat Active ?
    ''' <summary>
    ''' oCallBack, oDialScheme and UDLoadFunction start at their 0 members, so a new instance
    ''' reports None, None and CommsFunctionList until set.
    ''' </summary>
    Private oCallBack As CallBackTypes   'Done Using Callback
    Private oDialScheme As DialSchemes
    Private blnConnected As Boolean             'Made Connection to Panel?
    Private blnDirectConnect As Boolean         'Is major connection direct ?
    Private UDLoadFunction As ZenritroCommsFunctions

    ''' <summary>
    ''' Members take values 0 to 10 in declaration order.
    ''' </summary>
    Enum ZenritroCommsFunctions
        CommsFunctionList
        ReceiveDataFromProduct
        SendDataToProduct
        ReceiveEventsFromProduct
        SendTimeToProduct
        ReceiveTimeFromProduct
        RemoteControl
        ReceiveStatusFromProduct
        SendKeypadStringToProduct
        ReceiveEventsFromProductPolled
        HangUp
    End Enum

    Enum CallBackTypes As Integer
        None
        Normal
        Cellular
    End Enum

    Enum DialSchemes As Integer
        None
        SingleDial
        FaxDefeat
        CellularCallback
    End Enum
    Friend Property AlarmPhoneNumber() As String
        Get
            Return strAlarmPhoneNumber
        End Get
        Set(ByVal Value As String)
            strAlarmPhoneNumber = Value
        End Set
    End Property

    Friend Property AlarmPSTNPhoneNumber() As String
        Get
            Return strAlarmPSTNPhoneNumber
        End Get
        Set(ByVal Value As String)
            strAlarmPSTNPhoneNumber = Value
        End Set
    End Property

    Friend Property AlarmCellularPhoneNumber() As String
        Get
            Return strAlarmCelularPhoneNumber
        End Get
        Set(ByVal Value As String)
            strAlarmCelularPhoneNumber = Value
        End Set
    End Property

    Friend Property UDLFunction() As ZenritroCommsFunctions
        Get
            Return UDLoadFunction
        End Get
        Set(ByVal Value As ZenritroCommsFunctions)
            UDLoadFunction = Value
        End Set
    End Property

    Friend Property CallBack() As CallBackTypes
        Get
            Return oCallBack
        End Get
        Set(ByVal Value As CallBackTypes)
            oCallBack = Value
        End Set
    End Property

    Friend Property DialScheme() As DialSchemes
        Get
            Return oDialScheme
        End Get
        Set(ByVal Value As DialSchemes)
            oDialScheme = Value
        End Set
    End Property

    Friend Property Connected() As Boolean
        Get
            Return blnConnected
        End Get
        Set(ByVal Value As Boolean)
            blnConnected = Value
        End Set
    End Property

    Friend Property DirectConnect() As Boolean
        Get
            Return blnDirectConnect
        End Get
        Set(ByVal Value As Boolean)
            blnDirectConnect = Value
        End Set
    End Property

    Friend Property CustomerID() As Integer
        Get
            Return intCustomerID
        End Get
        Set(ByVal Value As Integer)
            intCustomerID = Value
        End Set
    End Property

    Friend Property ProductModel() As LorroTix.ProductModels
        Get
            Return oProductModel
        End Get
        Set(ByVal Value As LorroTix.ProductModels)
            oProductModel = Value
        End Set
    End Property

    Friend Property Version() As Integer
        Get
            Return intPanelVersion
        End Get
        Set(ByVal Value As Integer)
            intPanelVersion = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns True when PanelType maps to a known model and the version is saved, and False
    ''' otherwise. When no model is set yet, cProduct is created here and returned to the caller. On
    ''' later calls the caller must pass that same object back, since it is used without a Nothing
    ''' check.
    ''' </summary>
    Friend Function CheckPanelType(ByVal PanelType As Integer, ByVal PanelVersion As Integer, _
                        ByRef cProduct As ILorroTix) As Boolean
        If oProductModel = LorroTix.ProductModels.x_NotSet Then
            'We Have Just Selected a new, previously unknown PanelType
            cProduct = LorroTix.getProductClass(PanelType)
            ' The version is recorded before the Nothing check, so it changes even when the method
            ' then returns False.
            intPanelVersion = PanelVersion
            If cProduct Is Nothing Then
                'Backup Code As This Should Never Happen !
                Return False
            End If
            oProductModel = cProduct.MatchProductID(PanelType)
            setProductId_Version(oProductModel, PanelVersion)
            ' The product class adds its details to this customer only on this first,
            ' model-setting path.
            cProduct.AddProductDetails(Me)
            Return True
        Else
            ' PanelType is reused to hold the matched model. oProductModel itself is not changed
            ' on this path; only the version and the database row are.
            PanelType = cProduct.MatchProductID(PanelType)
            If PanelType <> LorroTix.ProductModels.x_NotSet Then
                intPanelVersion = PanelVersion
                setProductId_Version(PanelType, PanelVersion)
                Return True
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Builds the SET part and WHERE clause as one string for UpdateDatabaseFields on tblCustomer,
    ''' putting the same id into both LorroTixID and CurrentProductIdDetails. With CustomerID 42,
    ''' product 3 and version 2, the text is "LorroTixID = 3, CurrentProductIdDetails = 3,
    ''' ProductVersion = 2 WHERE CustomerID = 42".
    ''' </summary>
    Friend Sub setProductId_Version(ByVal intProductID As Integer, ByVal intVersion As Integer)
        Dim strSQL As String
        strSQL = "LorroTixID = " & intProductID.ToString
        strSQL &= ", CurrentProductIdDetails = " & intProductID.ToString
        strSQL &= ", ProductVersion = " & intVersion.ToString
        strSQL &= " WHERE CustomerID = " & intCustomerID.ToString
        clsDatabase.UpdateDatabaseFields("tblCustomer", strSQL)
    End Sub
End Class
