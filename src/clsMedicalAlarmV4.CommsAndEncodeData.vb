' Turns a requested upload or download function into a queued list of packet command and data type
' steps, then routes it to the link layer by raising RequestUpDownload. When the customer is
' already connected, the event is raised at once. Otherwise a context menu lets the user pick a
' connection method first, and setCommunicationLink configures cCustomer before raising the same
' event. For outgoing steps it encodes program options, the time or stored remote control bytes,
' picking the encoder by model and firmware version. UDLCommsFunctionList and bytCommandData are
' shared state: the list must be built, and the command bytes stored, before the event fires.
Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix
    ''' <summary>
    ''' Each call replaces UDLCommsFunctionList, so any steps queued earlier are dropped. A function
    ''' value with no Case here leaves the list empty.
    ''' </summary>
    Public Sub CreateUDLCommsFunctionList(ByVal UpDownloadFunction As clsCustomer.ZenritroCommsFunctions)
        UDLCommsFunctionList = New List(Of UDLCommsFunction)
        Select Case UpDownloadFunction
            Case clsCustomer.ZenritroCommsFunctions.ReceiveTimeFromProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestSingleStructuredData, LorroTix.ProductDataTypes.ProductTime))
            Case clsCustomer.ZenritroCommsFunctions.SendTimeToProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SendSingleStructuredData, LorroTix.ProductDataTypes.ProductTime))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProductPolled
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestPolledStructuredData, LorroTix.ProductDataTypes.EventsHistoryData))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData, LorroTix.ProductDataTypes.EventsHistoryData))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveDataFromProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEepromData, LorroTix.ProductDataTypes.ProgramOptionsData))
            Case clsCustomer.ZenritroCommsFunctions.ReceiveStatusFromProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData, LorroTix.ProductDataTypes.ProductStatus))
            Case clsCustomer.ZenritroCommsFunctions.SendDataToProduct
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.EepromData, LorroTix.ProductDataTypes.ProgramOptionsData))
            Case clsCustomer.ZenritroCommsFunctions.RemoteControl
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SendSingleStructuredData, LorroTix.ProductDataTypes.Output))
            Case clsCustomer.ZenritroCommsFunctions.SendKeypadStringToProduct
                ' SendKeypadStringToProduct queues two steps in this order: the keypad string is
                ' sent, then a status request follows it. Some entries pass a third argument,
                ' whose meaning is not shown here.
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.KeypadString, LorroTix.ProductDataTypes.KeypadCommand, 50))
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.RequestEventsData, LorroTix.ProductDataTypes.ProductStatus, 95))
            Case clsCustomer.ZenritroCommsFunctions.HangUp
                UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.HangUp, LorroTix.ProductDataTypes.NoDataType, 100))
        End Select
    End Sub
    Friend Sub RequestZenritroCommsFunction(ByVal sender As Object, UDLFunction As clsCustomer.ZenritroCommsFunctions) Handles MedicalAlarmPages.RequestUpDownLoad, MedicalAlarmStatus.RequestUpDownLoad, MedicalAlarmEventsHistory.RequestUpDownLoad, MedicalAlarmTime.RequestUpDownLoad
        ' A send of options is checked only while blnUploadCompleted is False. If the user answers
        ' Cancel, neither the list nor the menu is touched, so nothing is queued.
        If UDLFunction = clsCustomer.ZenritroCommsFunctions.SendDataToProduct AndAlso Not blnUploadCompleted Then
            If (MessageBox.Show("It is recommended that you RECEIVE current product options first to ensure you don't overwrite critical values." & vbCrLf & "Do you want to continue to SEND options to product?", "Synchronise Options....", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.OK) Then
                CreateUDLCommsFunctionList(UDLFunction)
                setCommunicationLinkMenu(sender, UDLFunction)
            End If
        Else
            CreateUDLCommsFunctionList(UDLFunction)
            setCommunicationLinkMenu(sender, UDLFunction)
        End If
    End Sub
    ''' <summary>
    ''' The remote control path skips CreateUDLCommsFunctionList and queues one structured send
    ''' step. The bytes are stored first so that EncodeOutputControl can return them when the Output
    ''' type is encoded.
    ''' </summary>
    Private Sub RequestSendStructuredCommand(sender As Object, DataType As LorroTix.ProductDataTypes, CommandData As Byte()) Handles MedicalAlarmRemoteControl.RequestSendStructuredCommand
        bytCommandData = CommandData
        UDLCommsFunctionList = New List(Of UDLCommsFunction)
        UDLCommsFunctionList.Add(New UDLCommsFunction(clsPacket.PacketCommands.SendSingleStructuredData, DataType))
        setCommunicationLinkMenu(sender, clsCustomer.ZenritroCommsFunctions.CommsFunctionList)
    End Sub
    ''' <summary>
    ''' The sender must be a Control, because the menu is sized and anchored from it.
    ''' SelectedUDLFunction is recorded only on the menu path. The connected path raises the event
    ''' with whatever list is already queued.
    ''' </summary>
    Friend Sub setCommunicationLinkMenu(ByVal sender As Object, ByVal UDLFunction As clsCustomer.ZenritroCommsFunctions)
        If cCustomer.Connected Then
            RaiseEvent RequestUpDownload(clsCustomer.ZenritroCommsFunctions.CommsFunctionList)
        Else
            SelectedUDLFunction = UDLFunction
            ' The previous menu is disposed before a new one is built, so repeated requests do not
            ' pile up live ContextMenuStrip instances.
            If CommunicationLinkMenu IsNot Nothing Then CommunicationLinkMenu.Dispose()
            CommunicationLinkMenu = New ContextMenuStrip()
            If LorroTix.hasPSTNLine(cCustomer.ProductModel) Then
                ' These item texts are the keys that setCommunicationLink matches on, so any
                ' wording change must be made in both places.
                CommunicationLinkMenu.Items.Add("Fax Defeat Dial", My.Resources.Phone16B, AddressOf Me.setCommunicationLink)
            End If
            If IsCellular(cCustomer.ProductModel) Then
                CommunicationLinkMenu.Items.Add("Cellular Callback", My.Resources.MobilePhone16, AddressOf Me.setCommunicationLink)
            End If
            CommunicationLinkMenu.Items.Add("Direct Connect", My.Resources.RS232_16, AddressOf Me.setCommunicationLink)
            ' The menu opens flush with the sender's bottom edge. For example, a button with
            ' Height 23 shows the menu at (0, 23) relative to that button.
            Dim YPosition As Integer = CType(sender, Control).Height
            CommunicationLinkMenu.Show(CType(sender, Control), New Point(0, YPosition))
        End If
    End Sub
    Friend Sub setCommunicationLink(ByVal sender As Object, ByVal e As EventArgs)
        ' The choice is dispatched on the clicked item's display text rather than on a tag or
        ' index.
        Select Case CType(sender, ToolStripMenuItem).Text
            Case "Fax Defeat Dial"
                ' Only models with both a PSTN line and cellular swap the dialled number to the
                ' PSTN number. A single-path model keeps its existing AlarmPhoneNumber.
                If LorroTix.hasPSTNLine(cCustomer.ProductModel) AndAlso LorroTix.hasCellular(cCustomer.ProductModel) Then
                    cCustomer.AlarmPhoneNumber = cCustomer.AlarmPSTNPhoneNumber
                End If
                cCustomer.DirectConnect = False
                cCustomer.DialScheme = clsCustomer.DialSchemes.FaxDefeat
                cCustomer.CallBack = clsCustomer.CallBackTypes.None
            Case "Direct Connect"
                cCustomer.DirectConnect = True
                cCustomer.DialScheme = clsCustomer.DialSchemes.None
                cCustomer.CallBack = clsCustomer.CallBackTypes.None
            Case "Cellular Callback"
                If LorroTix.hasPSTNLine(cCustomer.ProductModel) AndAlso LorroTix.hasCellular(cCustomer.ProductModel) Then
                    cCustomer.AlarmPhoneNumber = cCustomer.AlarmCellularPhoneNumber
                End If
                cCustomer.DirectConnect = False
                cCustomer.DialScheme = clsCustomer.DialSchemes.CellularCallback
                cCustomer.CallBack = clsCustomer.CallBackTypes.Cellular
            Case "Callback"
                cCustomer.DirectConnect = False
                cCustomer.DialScheme = clsCustomer.DialSchemes.SingleDial
                cCustomer.CallBack = clsCustomer.CallBackTypes.Normal
        End Select
        ' This event is raised after any item click, including text that matches no Case, in which
        ' case cCustomer is left as it was.
        RaiseEvent RequestUpDownload(clsCustomer.ZenritroCommsFunctions.CommsFunctionList)
    End Sub
    ''' <summary>
    ''' Page edits are saved first. Delete statements are queued before add statements and run as
    ''' one batch. The form is then reloaded from the database.
    ''' </summary>
    Private Sub MedicalAlarmPages_RequestDefault(sender As Object) Handles MedicalAlarmPages.RequestDefault
        Dim SQLStatements As New List(Of String)
        UpdateDatabaseFromPages()
        DeleteProductDetailsSQLStatements(cCustomer, SQLStatements, True)
        AddProductDetailsSQLStatements(cCustomer, SQLStatements, True)
        clsDatabase.ExecuteSQLStatements(SQLStatements)
        RefreshFormData(True)
    End Sub


    ''' <summary>
    ''' Only the ProgramOptionsData, ProductTime and Output types produce bytes. Every other type
    ''' returns Nothing, so callers receive either a Byte array or Nothing.
    ''' </summary>
    Friend Function EncodeProductData(CustomerProductDetails As clsCustomer, SendDataType As LorroTix.ProductDataTypes) As Object
        If SendDataType = LorroTix.ProductDataTypes.ProgramOptionsData Then
            Return EncodeProgramData(CustomerProductDetails)
        ElseIf SendDataType = LorroTix.ProductDataTypes.ProductTime Then
            Return EncodeTimeData(CustomerProductDetails)
        ElseIf SendDataType = LorroTix.ProductDataTypes.Output Then
            Return EncodeOutputControl()
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' This is the interface entry point used to fetch the bytes for a send step. It delegates to
    ''' EncodeProductData.
    ''' </summary>
    Private Function getProductData(CustomerProductDetails As clsCustomer, SendDataType As LorroTix.ProductDataTypes) As Object Implements ILorroTix.getProductData
        Return Me.EncodeProductData(CustomerProductDetails, SendDataType)
    End Function

    Private Function EncodeOutputControl() As Byte()
        Return bytCommandData
    End Function
    Private Function EncodeTimeData(ByVal CustomerProductDetails As clsCustomer) As Byte()
        ' Each field takes one byte and the year is kept as two digits: for 2024-03-05 14:07:09
        ' the result is {24, 3, 5, 14, 7, 9}. The values come from the ProductTime member, not
        ' from CustomerProductDetails.
        Dim bytTime As Byte() = {CByte(ProductTime.Year Mod 100), CByte(ProductTime.Month), CByte(ProductTime.Day), CByte(ProductTime.Hour), CByte(ProductTime.Minute), CByte(ProductTime.Second)}
        If bytTime IsNot Nothing Then CheckData.ResetItemsChanged(260)
        Return bytTime
    End Function
    ''' <summary>
    ''' The model and version are read from cCustomer, while CustomerProductDetails is passed to the
    ''' chosen encoder. Thresholds are tested from the highest down: a cellular Version 18 uses the
    ''' V17 encoder, a cellular Version 12 uses V10, and a non-cellular Version 20 uses V10.
    ''' </summary>
    Private Function EncodeProgramData(ByVal CustomerProductDetails As clsCustomer) As Byte()
        Dim bytEEPROM As Byte() = Nothing
        If IsCellular(cCustomer.ProductModel) Then
            If cCustomer.Version >= 19 Then
                bytEEPROM = EncodeProgramDataCellularPSTNV19(CustomerProductDetails)
            ElseIf cCustomer.Version >= 17 Then
                bytEEPROM = EncodeProgramDataCellularPSTNV17(CustomerProductDetails)
            ElseIf cCustomer.Version >= 16 Then
                bytEEPROM = EncodeProgramDataCellularV16(CustomerProductDetails)
            ElseIf cCustomer.Version >= 14 Then
                bytEEPROM = EncodeProgramDataCellularV14(CustomerProductDetails)
            Else
                bytEEPROM = EncodeProgramDataV10(CustomerProductDetails)
            End If
        Else
            If cCustomer.Version >= 21 Then
                bytEEPROM = EncodeProgramDataV21(CustomerProductDetails)
            Else
                bytEEPROM = EncodeProgramDataV10(CustomerProductDetails)
            End If
        End If
        ' Changed-item tracking is reset only when an encoder actually produced data.
        If bytEEPROM IsNot Nothing Then
            CheckData.ResetItemsChanged(260)
        End If
        Return bytEEPROM
    End Function

End Class
