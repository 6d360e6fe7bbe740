' Builds default product records in the database, imports old records, turns a user's
' communication request into an ordered list of packet commands and data types, and encodes data
' to send to the product. A request from a page goes through RequestZenritroCommsFunction, which
' fills UDLCommsFunctionList, then RequestCommsFunctions, which either raises RequestUpDownload at
' once or first sets the communication link on Globals.cCustomer. The list and bytCommandData are
' shared state and must be set before the event is raised. When a send happens, getProductData
' calls EncodeProductData, which picks the encoder by data type.
Imports System.Data.SqlClient
Imports System.IO.Ports

Partial Public Class clsMediMinder2
    Implements ILorroTix

#Region "   MediMinder 2 Database Constructors  "

    ''' <summary>
    ''' Queues the INSERTs that create a customer's default rows without running them. CustomerID is
    ''' joined into the SQL text. The tblMediMinder2Radio row is added only when DefaultOptionsOnly
    ''' is False, so a reset to defaults leaves radio data alone.
    ''' </summary>
    Private Sub AddProductDetailsSQLStatements(ByVal CustomerProductDetails As clsCustomer,
                                               ByVal SQLList As List(Of String), ByVal DefaultOptionsOnly As Boolean)
        Dim strCustomerID As String = CustomerProductDetails.CustomerID.ToString
        ' Instert default data record into 'tblMediMinder2'
        If CustomerProductDetails.Version <= 12 Then
            SQLList.Add("INSERT INTO tblMediMinder2 (CustomerID, ReportSMSTx, CellularNoiseSuppression, CellularSidetoneGain) " &
                    "VALUES (" & strCustomerID & ", 1, 0, 3)")
        ElseIf CustomerProductDetails.Version <= 13 Then
            SQLList.Add("INSERT INTO tblMediMinder2 (CustomerID, CellularNoiseSuppression, CellularSidetoneGain) " &
                    "VALUES (" & strCustomerID & ", 0, 3)")
        Else
            SQLList.Add("INSERT INTO tblMediMinder2 (CustomerID) " &
                    "VALUES (" & strCustomerID & ")")
        End If

        ' Instert default data record into 'tblMediMinder2Radio'
        If Not DefaultOptionsOnly Then SQLList.Add("INSERT INTO tblMediMinder2Radio (CustomerID) VALUES (" & strCustomerID & ")")

    End Sub


#End Region

#Region "   MediMinder 2 Database Import Data   "

    ''' <summary>
    ''' Runs two batches over connections opened by DatabaseImport. The first creates this product's
    ''' default rows, and the second copies the old rows. The first batch's result is not used, and
    ''' the return value comes only from the second batch.
    ''' </summary>
    Public Function ImportOldDatabaseRecords(ByVal DatabaseImport As clsDatabaseImport) As Boolean _
        Implements ILorroTix.ImportOldDatabaseRecords
        Dim SQLStatements As New List(Of String)
        AddProductDetailsSQLStatements(DatabaseImport.NewCustomerProductDetails, SQLStatements, False)
        DatabaseImport.OpenConnections()
        DatabaseImport.ExecuteSQLStatements(SQLStatements)
        ' The list is reused for the copy statements, so it is cleared here so the first batch's
        ' INSERTs are not run twice.
        SQLStatements.Clear()

        DatabaseImport.CopyTableRow(SQLStatements, "tblMediMinder2")
        DatabaseImport.CopyTableRow(SQLStatements, "tblMediMinder2Radio")
        ' Event history tables can hold many rows per customer, so they are copied with
        ' EventHistoryNumber as the key column instead of as a single row.
        DatabaseImport.CopyTableRows(SQLStatements, "tblMediMinder2EventHistory", "EventHistoryNumber")
        DatabaseImport.CopyTableRows(SQLStatements, "tblMediMinder2XMLEventHistory", "EventHistoryNumber")
        ImportOldDatabaseRecords = DatabaseImport.ExecuteSQLStatements(SQLStatements)
        DatabaseImport.CloseConnections()
    End Function

#End Region

#Region "   Product Status  "

    ''' <summary>
    ''' Replaces UDLCommsFunctionList with a new list on every call. A function value not handled
    ''' below, such as CommsFunctionList, leaves it empty. Most functions map to one step.
    ''' ReceiveStatusFromProduct reuses the RequestEventsData packet with the ProductStatus data
    ''' type.
    ''' </summary>
    Public Sub CreateUDLCommsFunctionList(ByVal UpDownloadFunction As clsCustomer.ZenritroCommsFunctions)
        UDLCommsFunctionList = New List(Of UDLCommsFunction)
        Select Case UpDownloadFunction
            Case clsCustomer.ZenritroCommsFunctions.ReceiveTimeFromProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestSingleStructuredData,
                                                              LorroTix.ProductDataTypes.ProductTime))
            Case clsCustomer.ZenritroCommsFunctions.SendTimeToProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SendSingleStructuredData,
                                                              LorroTix.ProductDataTypes.ProductTime))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProductPolled
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestPolledStructuredData,
                                                              LorroTix.ProductDataTypes.EventsHistoryData))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData,
                                                              LorroTix.ProductDataTypes.EventsHistoryData))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveDataFromProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEepromData,
                                                              LorroTix.ProductDataTypes.ProgramOptionsData))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveStatusFromProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData,
                                                              LorroTix.ProductDataTypes.ProductStatus))
            Case clsCustomer.ZenritroCommsFunctions.SendDataToProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.EepromData,
                                                              LorroTix.ProductDataTypes.ProgramOptionsData))
            Case clsCustomer.ZenritroCommsFunctions.RemoteControl
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SendSingleStructuredData,
                                                              LorroTix.ProductDataTypes.Output))
            Case clsCustomer.ZenritroCommsFunctions.SendKeypadStringToProduct
                ' Keypad entry runs two steps in this order: the keypad string is sent, then a
                ' status request follows.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.KeypadString, LorroTix.ProductDataTypes.KeypadCommand, 50))
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData, LorroTix.ProductDataTypes.ProductStatus, 95))
            Case clsCustomer.ZenritroCommsFunctions.HangUp
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.HangUp, LorroTix.ProductDataTypes.NoDataType, 100))
        End Select
    End Sub

    ''' <summary>
    ''' Handles requests from three pages. Sending options before blnUploadCompleted is set asks for
    ''' confirmation. Cancelling returns before the list is rebuilt, so the earlier
    ''' UDLCommsFunctionList is left as it was.
    ''' </summary>
    Friend Sub RequestZenritroCommsFunction(ByVal sender As Object, ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions) Handles MediMinder2Pages.RequestUpDownLoad, MediMinder2EventsHistory.RequestUpDownLoad, MediMinder2Time.RequestUpDownLoad
        If UDLFunction = clsCustomer.ZenritroCommsFunctions.SendDataToProduct AndAlso Not blnUploadCompleted Then
            If MessageBox.Show("It is recommended that you RECEIVE current product options first " &
                    "to ensure you don't overwrite critical values." & vbCrLf &
                    "Do you want to continue to SEND options to product?", "Synchronise Options....",
                    MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> DialogResult.OK Then Return
        End If
        CreateUDLCommsFunctionList(UDLFunction)
        RequestCommsFunctions(sender, UDLFunction)
    End Sub

    ''' <summary>
    ''' Stores the raw bytes that EncodeOutputControl returns later, then builds a one-step list.
    ''' CommsFunctionList is passed as the function, because the list already holds the steps to
    ''' run.
    ''' </summary>
    Private Sub RequestSendStructuredCommand(ByVal sender As Object, ByVal DataType As LorroTix.ProductDataTypes, ByVal CommandData() As Byte)
        bytCommandData = CommandData
        UDLCommsFunctionList = New List(Of UDLCommsFunction)
        UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SendSingleStructuredData, DataType))
        RequestCommsFunctions(sender, clsCustomer.ZenritroCommsFunctions.CommsFunctionList)
    End Sub

    ''' <summary>
    ''' When already connected, the event is raised with CommsFunctionList and UDLFunction is
    ''' ignored. UDLFunction is used only on the menu path.
    ''' </summary>
    Friend Sub RequestCommsFunctions(ByVal sender As Object, ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions)
        If Globals.cCustomer.Connected Then
            RaiseEvent RequestUpDownload(clsCustomer.ZenritroCommsFunctions.CommsFunctionList)
        Else
            Select Case Globals.cCustomer.ProductModel
                ' These models skip the link menu and always use Direct Connect.
                Case LorroTix.ProductModels.MediMinder3, LorroTix.ProductModels.MediMinder3G
                    setCommunicationLink("Direct Connect")
                Case Else
                    setCommunicationLinkMenu(sender, UDLFunction)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Keeps the chosen function in SelectedUDLFunction and disposes any earlier menu before
    ''' building a new one. The menu opens just below the sender, which must be a Control or the
    ''' casts throw.
    ''' </summary>
    Friend Sub setCommunicationLinkMenu(ByVal sender As Object, ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions)
        SelectedUDLFunction = UDLFunction
        If CommunicationLinkMenu IsNot Nothing Then CommunicationLinkMenu.Dispose()
        CommunicationLinkMenu = New ContextMenuStrip
        CommunicationLinkMenu.Items.Add("Fax Defeat Dial", My.Resources.Phone16B, AddressOf CommunicationLinkMenu_Click)
        CommunicationLinkMenu.Items.Add("Cellular Callback", My.Resources.MobilePhone16, AddressOf CommunicationLinkMenu_Click)
        CommunicationLinkMenu.Items.Add("Direct Connect", My.Resources.RS232_16, AddressOf CommunicationLinkMenu_Click)
        Dim y As Integer = CType(sender, Control).Height
        CommunicationLinkMenu.Show(CType(sender, Control), New Point(0, y))

    End Sub

    Friend Sub CommunicationLinkMenu_Click(sender As Object, e As EventArgs)
        ' The clicked item's text is the key passed to setCommunicationLink, so the item captions
        ' must match its Case labels exactly.
        Dim communicationLink As String = CType(sender, ToolStripMenuItem).Text
        setCommunicationLink(communicationLink)
    End Sub

    ''' <summary>
    ''' Sets DirectConnect, DialScheme and CallBack on the current customer, then always raises
    ''' RequestUpDownload. "Callback" is handled here even though the menu does not offer it. Any
    ''' other string leaves the settings unchanged but still raises the event.
    ''' </summary>
    Friend Sub setCommunicationLink(ByVal strCommunicationLink As String)
        Select Case strCommunicationLink
            Case "Fax Defeat Dial"
                ' Only models with both a PSTN line and cellular switch AlarmPhoneNumber. For
                ' other models the number already set is kept.
                If LorroTix.hasPSTNLine(Globals.cCustomer.ProductModel) AndAlso LorroTix.hasCellular(Globals.cCustomer.ProductModel) Then
                    Globals.cCustomer.AlarmPhoneNumber = Globals.cCustomer.AlarmPSTNPhoneNumber
                End If
                Globals.cCustomer.DirectConnect = False
                Globals.cCustomer.DialScheme = clsCustomer.DialSchemes.FaxDefeat
                Globals.cCustomer.CallBack = clsCustomer.CallBackTypes.None
            Case "Direct Connect"
                Globals.cCustomer.DirectConnect = True
                Globals.cCustomer.DialScheme = clsCustomer.DialSchemes.None
                Globals.cCustomer.CallBack = clsCustomer.CallBackTypes.None
            Case "Cellular Callback"
                If LorroTix.hasPSTNLine(Globals.cCustomer.ProductModel) AndAlso LorroTix.hasCellular(Globals.cCustomer.ProductModel) Then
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

        RaiseEvent RequestUpDownload(clsCustomer.ZenritroCommsFunctions.CommsFunctionList)
    End Sub

#End Region

#Region "   Request Data"

    ''' <summary>
    ''' Page edits are saved first, then the product rows are deleted and re-inserted with
    ''' DefaultOptionsOnly True. The pages are then reloaded from the reset records.
    ''' </summary>
    Private Sub MediMinderPages_RequestDefault(sender As Object) Handles MediMinder2Pages.RequestDefault
        Dim strSQLList As New List(Of String)

        UpdateDatabaseFromPages()
        DeleteProductDetailsSQLStatements(Globals.cCustomer, strSQLList, True)
        AddProductDetailsSQLStatements(Globals.cCustomer, strSQLList, True)
        clsDatabase.ExecuteSQLStatements(strSQLList)
        SetSecurityButtonsFunction(Globals.cCustomer)
        RefreshFormData(True)
    End Sub

    ''' <summary>
    ''' Picks the encoder for the data type being sent. Any data type other than program options,
    ''' time or output returns Nothing.
    ''' </summary>
    Friend Function EncodeProductData(ByVal CustomerProductDetails As clsCustomer, ByVal SendDataType As LorroTix.ProductDataTypes) As Object
        If SendDataType = LorroTix.ProductDataTypes.ProgramOptionsData Then
            EncodeProductData = EncodeProgramData(CustomerProductDetails)
        ElseIf SendDataType = LorroTix.ProductDataTypes.ProductTime Then
            EncodeProductData = EncodeTimeData(CustomerProductDetails)
        ElseIf SendDataType = LorroTix.ProductDataTypes.Output Then
            EncodeProductData = EncodeOutputControl()
        Else
            EncodeProductData = Nothing
        End If
    End Function

    Private Function ILorroTix_getProductData(ByVal CustomerProductDetails As clsCustomer, ByVal SendDataType As LorroTix.ProductDataTypes) As Object Implements ILorroTix.getProductData
        Return EncodeProductData(CustomerProductDetails, SendDataType)
    End Function

    ''' <summary>
    ''' Returns the bytes last stored by RequestSendStructuredCommand, or Nothing if none were
    ''' stored.
    ''' </summary>
    Private Function EncodeOutputControl() As Byte()
        Return bytCommandData
    End Function

    ''' <summary>
    ''' Packs ProductTime into six bytes: the two-digit year, then month, day, hour, minute and
    ''' second. For example, 14:07:09 on the 5th of March in a year ending in 07 gives {7, 3, 5, 14,
    ''' 7, 9}. Year Mod 100 keeps the year in the range 0 to 99.
    ''' </summary>
    Private Function EncodeTimeData(ByVal CustomerProductDetails As clsCustomer) As Byte()
        Dim bytProductTime As Byte() = {
            ProductTime.Year Mod 100,
            ProductTime.Month,
            ProductTime.Day,
            ProductTime.Hour,
            ProductTime.Minute,
            ProductTime.Second}
        If bytProductTime IsNot Nothing Then CheckData.ResetItemsChanged(193)
        Return bytProductTime
    End Function

    ' Easy loading here, selects program data based upon current version.
    Private Function EncodeProgramData(ByVal CustomerProductDetails As clsCustomer) As Byte()
        Dim bytProgramData As Byte() = Nothing
        ' Chooses the newest layout the product version supports. LATEST_VERSION or above uses
        ' V16, 15 uses V15, and 14 uses V14. Anything below 14, such as version 12, falls through
        ' to V10.
        If CustomerProductDetails.Version >= LATEST_VERSION Then : bytProgramData = EncodeProgramDataV16(CustomerProductDetails)
        ElseIf CustomerProductDetails.Version >= 15 Then : bytProgramData = EncodeProgramDataV15(CustomerProductDetails)
        ElseIf CustomerProductDetails.Version >= 14 Then : bytProgramData = EncodeProgramDataV14(CustomerProductDetails)
        Else : bytProgramData = EncodeProgramDataV10(CustomerProductDetails)
        End If
        ' The changed-items tracking is reset only when an encoder returned data, so a failed
        ' encode keeps the pending changes marked.
        If bytProgramData IsNot Nothing Then CheckData.ResetItemsChanged(193)
        Return bytProgramData
    End Function

#End Region

End Class
