''' <summary>
''' Frames and unframes packets for a serial-style link: byte 0 is the start byte 0x02, byte 1 holds
''' the data length in its low seven bits and the sequence number in its top bit, byte 2 is the
''' command, the data follows, and two CRC bytes close the packet, low byte first. On receive,
''' PacketReceiving collects bytes and finds the start byte, PacketValid then copies one complete
''' packet into bytPacket and checks it, and the read-only properties decode fields from that
''' buffer. On send, a setPacket method sizes and fills bytPacket and ends by calling PacketFormat,
''' which adds the start byte, sequence bit and CRC. Both paths share bytPacket, so the properties
''' read whichever packet was built or validated last.
''' </summary>
Public Class clsPacket
    Private bytPacket() As Byte
    Private bytReceivedData() As Byte
    Private intStartBytePosition As Integer
    Private intPacketSize As Integer
    Private Const START_POSITION As Integer = 0
    Private Const LENGTH_POSITION As Integer = 1
    Private Const COMMAND_POSITION As Integer = 2
    Private Const PANEL_TYPE_POSITION As Integer = 3
    Private Const VERSION_POSITION As Integer = 4
    Private Const DATABASE_VERSION_MSB_POSITION As Integer = 5
    Private Const DATABASE_VERSION_LSB_POSITION As Integer = 6
    ''' <summary>
    ''' These offsets overlap those of the identity fields above (3 and 4 are also panel type and
    ''' version), so which meaning applies depends on the packet's command.
    ''' </summary>
    Private Const EEPROM_DATA_START_ADDRESS_MSB_POSITION As Integer = 3
    Private Const EEPROM_DATA_START_ADDRESS_LSB_POSITION As Integer = 4
    Private Const EEPROM_DATA_LENGTH_POSITION As Integer = 5
    Private Const EEPROM_DATA_START_POSITION As Integer = 6
    Private Const REMOTE_CONTROL_DATA_START_POSITION As Integer = 3

    Private Const START_BYTE As Byte = &H2
    Private Const PACKET_OVERHEADS_SIZE As Integer = 5
    'Start + Length/SequenceNo + PacketCommand + CRC(2 bytes)
    Enum PacketPosition
        ''' <summary>
        ''' Offsets count from the start byte of the whole packet, not from the data section;
        ''' StructuredDataLength and SingleStructuredDataStart share offset 4 because the two
        ''' commands lay out their data differently.
        ''' </summary>
        DataStart = 3
        StructuredDataLength = 4
        SingleStructuredDataStart = 4
        PolledStructuredDataStart = 5
    End Enum

    Enum PacketCommands
        Ack = &H0
        Nak = &H1
        SendIdentity = &H2
        RequestIdentity = &H3
        RequestEepromData = &H10
        EepromData = &H11
        SaveEeprom = &H12
        Callback = &H13
        Validate = &H14
        HangUp = &H15
        ReadTestCallTime = &H20
        SetTestCallTime = &H21
        PasswordVerify = &H22
        SetPassword = &H23
        RequestEventsData = &H24
        EventsData = &H25
        RequestSingleStructuredData = &H26
        SendSingleStructuredData = &H27
        KeypadString = &H60
        SystemStatus = &H61
        RequestPolledStructuredData = &H62
        SendPolledStructuredData = &H63
        SmartHouseControl = &H70
        ReprogramEnquiry = &H70
        Reprogram = &H71
        ReprogramAddress = &H72
        ReprogramData = &H73
    End Enum
    ''' <summary>
    ''' Gives the command expected in reply to a request; any command not listed here expects a
    ''' plain Ack.
    ''' </summary>
    Public Shared Function PacketCommandsResponse(ByVal PacketCommand As clsPacket.PacketCommands) As PacketCommands
        Select Case PacketCommand
            Case PacketCommands.RequestIdentity
                Return PacketCommands.SendIdentity
            Case PacketCommands.RequestEepromData
                Return PacketCommands.EepromData
            Case PacketCommands.RequestSingleStructuredData
                Return PacketCommands.SendSingleStructuredData
            Case PacketCommands.RequestPolledStructuredData
                Return PacketCommands.SendPolledStructuredData
            Case PacketCommands.RequestEventsData
                Return PacketCommands.EventsData
            Case Else
                Return PacketCommands.Ack
        End Select
    End Function
    ''' <summary>
    ''' Appends each chunk to bytReceivedData and then searches the whole buffer for the first start
    ''' byte, so True means a start byte exists somewhere in what has arrived, not that a packet is
    ''' complete; PacketValid relies on the position stored here.
    ''' </summary>
    Friend Function PacketReceiving(ByVal Data() As Byte) As Boolean
        Dim intLength As Integer

        If (bytReceivedData Is Nothing) Then
            intLength = 0
        Else
            intLength = bytReceivedData.Length
        End If

        'Add the latest data into the array
        ReDim Preserve bytReceivedData(intLength + Data.Length - 1)
        Data.CopyTo(bytReceivedData, intLength)

        'Find the start byte in the incoming data
        intStartBytePosition = Array.IndexOf(bytReceivedData, START_BYTE)

        If intStartBytePosition > -1 Then Return True
        Return False   'No start byte
    End Function

    ''' <summary>
    ''' Must run after the length byte holds the bare data length: intLength is read before the
    ''' sequence bit is added, and it is the index of the first CRC byte. For example, with 2 data
    ''' bytes the CRC covers bytes 0 to 4 and goes into bytes 5 and 6 of a 7-byte packet.
    ''' </summary>
    Friend Sub PacketFormat(ByVal SequenceNo As Integer)
        Dim intLength As Integer
        Dim intCRC As Integer
        'Add the CRC
        bytPacket(0) = START_BYTE
        intLength = bytPacket(1) + 3
        ' SequenceNo is expected to be 0 or 1 and goes into the top bit, which is why readers mask
        ' the length with 0x7F; the CRC is computed afterwards, so it covers this bit.
        bytPacket(1) = bytPacket(1) + CByte(SequenceNo * 128)
        intCRC = getCRC(intLength)
        bytPacket(intLength) = intCRC And &HFF
        bytPacket(intLength + 1) = intCRC \ 256
    End Sub

    ''' <summary>
    ''' Call only after PacketReceiving. The packet is accepted when the CRC computed over the whole
    ''' packet, including its two trailing CRC bytes, comes out as zero, and when the top bit of the
    ''' length byte equals SequenceNo.
    ''' </summary>
    Friend Function PacketValid(ByVal SequenceNo As Integer) As Boolean
        Dim intLength As Integer

        ' PACKET_OVERHEADS_SIZE bytes from the start byte are needed before the length byte can be
        ' trusted.
        If (intStartBytePosition > -1) = False Then Return False
        'Check that enough data follows the start byte
        If (bytReceivedData.Length < intStartBytePosition + PACKET_OVERHEADS_SIZE) = True Then Return False

        'Get the expected packet length
        intLength = CInt(bytReceivedData(1 + intStartBytePosition) And &H7F) + PACKET_OVERHEADS_SIZE
        'Check that the entire packet has been received
        If bytReceivedData.Length < intStartBytePosition + intLength Then Return False

        'Load the packet data
        ReDim bytPacket(0 To intLength - 1)
        ' The full length comes from the masked length byte, e.g. 0x83 means 3 data bytes with
        ' sequence 1, giving an 8-byte packet; the check above ensures all eight have arrived
        ' before this copy.
        Array.Copy(bytReceivedData, intStartBytePosition, bytPacket, 0, intLength)

        'Check that the packet is valid
        If bytPacket(START_POSITION) <> START_BYTE Then Return False

        'Check the correct sequence
        If CInt(bytPacket(LENGTH_POSITION) \ &H80) <> SequenceNo Then Return False

        'Check the CRC
        If getCRC(intLength) <> 0 Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Copies only the first Size bytes of bytPacket, so the CRC bytes can be excluded when
    ''' building or included when validating.
    ''' </summary>
    Private Function getCRC(ByVal Size As Integer) As Integer
        Dim bytData(0 To Size - 1) As Byte
        Array.Copy(bytPacket, bytData, Size)
        Return CRC.Crc16Reverse(bytData)
    End Function

#Region "Public methods"
    ''' <summary>
    ''' Converts the raw command byte straight to the enum; values not defined in PacketCommands are
    ''' still returned as numbers.
    ''' </summary>
    Public ReadOnly Property PacketCommand() As PacketCommands
        Get
            Return bytPacket(2)
        End Get
    End Property

    ''' <summary>
    ''' Decodes the version byte as two decimal digits, one per nibble: 0x23 becomes 2 * 10 + 3 =
    ''' 23.
    ''' </summary>
    Public ReadOnly Property PanelVersion() As Integer
        Get
            Return (CInt(bytPacket(VERSION_POSITION) \ &H10) * 10) + (CInt(bytPacket(VERSION_POSITION)) And &HF)
        End Get
    End Property

    Public ReadOnly Property Packet() As Byte()
        Get
            Return bytPacket
        End Get
    End Property

    Public ReadOnly Property PacketLength() As Integer
        Get
            Return bytPacket.Length
        End Get
    End Property

    ''' <summary>
    ''' Copies the data section that starts after the command byte; its length excludes the sequence
    ''' bit.
    ''' </summary>
    Public ReadOnly Property PacketData() As Byte()
        Get
            Dim intDataLength As Integer = PacketDataLength()
            Dim bytData(0 To intDataLength - 1) As Byte

            Array.Copy(bytPacket, 3, bytData, 0, intDataLength)

            Return bytData
        End Get
    End Property

    Public ReadOnly Property PacketDataLength() As Integer
        Get
            Return CInt(bytPacket(1) And &H7F)
        End Get
    End Property

    ''' <summary>
    ''' Adds decoded elements to the caller's list and returns how many were added; commands other
    ''' than the two structured-data replies add nothing and return 0.
    ''' </summary>
    Public Function AddStructuredDataToList(ByVal lstStructuredData As List(Of Byte())) As Integer
        Dim bytData() As Byte = Nothing
        'Return Value for Back Compatibility
        Dim intNumElements As Integer
        Select Case PacketCommand
            Case PacketCommands.SendSingleStructuredData
                ' The single form skips the first data byte and takes the rest, e.g. 5 data bytes
                ' at 3 to 7 yield 4 bytes from 4 to 7; Math.Max keeps an empty packet from giving
                ' a negative size.
                Array.Resize(bytData, Math.Max(0, PacketDataLength() - 2 + 1))
                Array.Copy(bytPacket, PacketPosition.SingleStructuredDataStart, bytData, 0, bytData.Length)
                lstStructuredData.Add(bytData)
                Return 1

            Case PacketCommands.SendPolledStructuredData
                '2nd byte in data section is the size of each element

                Array.Resize(bytData, bytPacket(PacketPosition.StructuredDataLength))

                'Step through the packet taking increments of the element size until all the data is exhausted
                Dim intIndex As Integer
                ' The first polled element follows the size byte. The loop stops when the next
                ' element would pass the last data byte at PacketDataLength + 2, e.g. 8 data bytes
                ' with size 3 yield elements at 5 and 8, then index 11 exceeds 8 and the loop
                ' ends; size 0 adds nothing.
                intIndex = PacketPosition.PolledStructuredDataStart
                'commandbyte+ lengthbyte must be subtracted from Packet length
                Do While bytData.Length > 0 AndAlso intIndex <= PacketDataLength() + 3 - bytData.Length
                    Array.Copy(bytPacket, intIndex, bytData, 0, bytData.Length)
                    ' Each element is cloned because bytData is reused as the copy buffer on every
                    ' pass.
                    lstStructuredData.Add(CType(bytData.Clone(), Byte()))
                    intIndex += bytData.Length
                    intNumElements += 1
                Loop
        End Select
        Return intNumElements
    End Function

    Public ReadOnly Property ReceivedData() As Byte()
        Get
            Return bytReceivedData
        End Get
    End Property

    Public ReadOnly Property EepromDataStartAddress() As Integer
        Get
            ' The start address is big-endian: bytes 0x01 and 0x20 give 288.
            Return CInt(bytPacket(EEPROM_DATA_START_ADDRESS_MSB_POSITION)) * &H100 + CInt(bytPacket(EEPROM_DATA_START_ADDRESS_LSB_POSITION))
        End Get
    End Property

    Public ReadOnly Property EepromDataLength() As Integer
        Get
            Return CInt(bytPacket(EEPROM_DATA_LENGTH_POSITION))
        End Get
    End Property

    ''' <summary>
    ''' The array always has the declared length, but only the bytes lying between offset 6 and the
    ''' two CRC bytes are copied; e.g. a 12-byte packet declaring 10 copies 4 bytes and leaves 6
    ''' zeros.
    ''' </summary>
    Public ReadOnly Property EepromData() As Byte()
        Get
            Dim bytData(0 To EepromDataLength() - 1) As Byte
            Dim intCopyLength As Integer = Math.Max(0, Math.Min(EepromDataLength(), bytPacket.Length - 2 - EEPROM_DATA_START_POSITION))
            Array.Copy(bytPacket, EEPROM_DATA_START_POSITION, bytData, 0, intCopyLength)
            Return bytData
        End Get
    End Property

    Public ReadOnly Property PanelType() As Integer
        Get
            Return bytPacket(3)
        End Get
    End Property

    Public ReadOnly Property DataBaseVersionExists() As Boolean
        Get
            ' Nine bytes is the smallest identity packet whose data section reaches offsets 5 and
            ' 6, where the database version bytes sit ahead of the CRC.
            If PacketCommand() = PacketCommands.SendIdentity AndAlso bytPacket.Length >= 9 Then
                Return True
            Else : Return False
            End If
        End Get
    End Property

    Public ReadOnly Property DataBaseVersionMSB() As Integer
        Get
            Return bytPacket(DATABASE_VERSION_MSB_POSITION)
        End Get
    End Property

    Public ReadOnly Property DataBaseVersionLSB() As Integer
        Get
            Return bytPacket(DATABASE_VERSION_LSB_POSITION)
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Only Callback and Validate carry data: two bytes packed from StringData by
    ''' PlaceStringInPacket. For other commands the length is 0, so any string passed packs nothing.
    ''' </summary>
    Friend Sub setPacketCommand(ByVal intSequenceNumber As Integer, ByVal PacketCommand As PacketCommands, _
                                Optional ByVal StringData As String = "")

        Dim bytDataLength As Byte

        Select Case PacketCommand
            Case PacketCommands.Callback, PacketCommands.Validate
                bytDataLength = 2 'IMPORTANT

            Case Else
                bytDataLength = 0
        End Select
        ReDim bytPacket(0 To bytDataLength + PACKET_OVERHEADS_SIZE - 1)
        bytPacket(1) = bytDataLength
        bytPacket(COMMAND_POSITION) = PacketCommand
        If StringData <> "" Then Call PlaceStringInPacket(StringData, bytDataLength)

        PacketFormat(intSequenceNumber)
    End Sub

    ''' <summary>
    ''' Data.Length must stay below 128, since the top bit of the length byte carries the sequence
    ''' number.
    ''' </summary>
    Friend Sub setPacketData(ByVal intSequenceNumber As Integer, ByVal PacketCommand As PacketCommands, _
                             ByVal Data() As Byte)

        ReDim bytPacket(0 To Data.Length + PACKET_OVERHEADS_SIZE - 1)
        bytPacket(LENGTH_POSITION) = Data.Length
        bytPacket(COMMAND_POSITION) = PacketCommand
        Array.Copy(Data, 0, bytPacket, 3, Data.Length)

        PacketFormat(intSequenceNumber)
    End Sub

    ''' <summary>
    ''' The data section is DataType followed directly by Data, and the length byte counts both.
    ''' </summary>
    Friend Sub setPacketData(ByVal intSequenceNumber As Integer, ByVal PacketCommand As PacketCommands, _
                             ByVal DataType() As Byte, ByVal Data() As Byte)
        ReDim bytPacket(0 To DataType.Length + Data.Length + PACKET_OVERHEADS_SIZE - 1)
        bytPacket(LENGTH_POSITION) = bytPacket.Length - PACKET_OVERHEADS_SIZE
        bytPacket(COMMAND_POSITION) = PacketCommand
        Array.Copy(DataType, 0, bytPacket, 3, DataType.Length)
        Array.Copy(Data, 0, bytPacket, 3 + DataType.Length, Data.Length)

        PacketFormat(intSequenceNumber)
    End Sub

    ''' <summary>
    ''' StartAddress serves both as the offset into ProductData and as the address sent.
    ''' </summary>
    Friend Sub setPacketData(ByVal PacketCommand As clsPacket.PacketCommands, ByVal StartAddress As Integer, _
                            ByVal DataLength As Integer, ByVal ProductData() As Byte, ByVal SequenceNumber As Integer)

        'Setup the packet
        Select Case PacketCommand

            ' ReprogramEnquiry shares the value 0x70 with SmartHouseControl, so it also takes this
            ' branch and sends the bytes without an address header.
            Case PacketCommands.KeypadString, PacketCommands.SmartHouseControl
                ReDim bytPacket(DataLength + 4) 'Include seq number
                bytPacket(LENGTH_POSITION) = DataLength
                bytPacket(2) = PacketCommand
                Array.Copy(ProductData, StartAddress, bytPacket, 3, DataLength)

            Case Else
                ' EEPROM form: address high and low bytes, a length byte, then the data. E.g.
                ' address 0x0123 and 4 bytes give 01 23 04 at offsets 3 to 5, data at 6 to 9, CRC
                ' at 10 and 11, 12 bytes in all.
                ReDim bytPacket(0 To DataLength + 7)
                bytPacket(LENGTH_POSITION) = DataLength + 3
                bytPacket(COMMAND_POSITION) = PacketCommand
                bytPacket(EEPROM_DATA_START_ADDRESS_MSB_POSITION) = CByte((StartAddress And &HFF00) / CInt(&H100))
                bytPacket(EEPROM_DATA_START_ADDRESS_LSB_POSITION) = CByte(StartAddress And &HFF)
                bytPacket(EEPROM_DATA_LENGTH_POSITION) = CByte(DataLength)

                Array.Copy(ProductData, StartAddress, bytPacket, EEPROM_DATA_START_POSITION, DataLength)
        End Select

        PacketFormat(SequenceNumber)
    End Sub

    ''' <summary>
    ''' Passing Nothing builds a command-only packet of 5 bytes: start, length 0, command and CRC.
    ''' </summary>
    Friend Sub setPacketData(ByVal PacketCommand As clsPacket.PacketCommands, ByVal Data() As Byte, ByVal SequenceNumber As Integer)
        If Data Is Nothing Then
            'Just a command
            ReDim bytPacket(0 To 4)
            bytPacket(LENGTH_POSITION) = 0
        Else
        ReDim bytPacket(0 To Data.Length + 4)
        bytPacket(LENGTH_POSITION) = Data.Length
        Array.Copy(Data, 0, bytPacket, 3, Data.Length)
        End If
        bytPacket(COMMAND_POSITION) = PacketCommand
        PacketFormat(SequenceNumber)
    End Sub

    Friend Sub setPacketDataRequest(ByVal PacketCommand As PacketCommands, ByVal intStartAddress As Integer, _
                                    ByVal intDataLength As Integer, ByVal SequenceNunber As Integer)
        ' For the listed product models and versions, read from cCustomer, bytPacket becomes the
        ' encoded bytes of a query string with no start byte, length, command or CRC, because
        ' PacketFormat is not called on those branches.
        If PacketCommand = PacketCommands.RequestEventsData Then
            If cCustomer.ProductModel = LorroTix.ProductModels.ZensavioMediMinder_4G_Medi Then
                'ZENSAVIO 2016

                Dim sSQL As String = "SELECT * FROM EVENTHISTORY"
                ReDim bytPacket(sSQL.Length)
                bytPacket = System.Text.Encoding.Default.GetBytes(sSQL)

            ElseIf cCustomer.ProductModel = LorroTix.ProductModels.ZensavioMediMinder_4G_Security Then
                'ZENSAVIO 2016
                Dim sSQL As String = "SELECT * FROM EVENTHISTORY"
                ReDim bytPacket(sSQL.Length)
                bytPacket = System.Text.Encoding.Default.GetBytes(sSQL)

            ElseIf cCustomer.ProductModel = LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco And cCustomer.Version >= 15 Then
                'ZENSAVIO 2016
                Dim sSQL As String = "SELECT * FROM EVENTHISTORY"
                ReDim bytPacket(sSQL.Length)
                bytPacket = System.Text.Encoding.Default.GetBytes(sSQL)

            ElseIf cCustomer.ProductModel = LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID And cCustomer.Version >= 15 Then
                'ZENSAVIO 2016
                Dim sSQL As String = "SELECT * FROM EVENTHISTORY"
                ReDim bytPacket(sSQL.Length)
                bytPacket = System.Text.Encoding.Default.GetBytes(sSQL)

            Else
                ReDim bytPacket(7)
                bytPacket(1) = 3
                bytPacket(COMMAND_POSITION) = PacketCommand
                ' Only seven bits of the address high byte are kept, e.g. 0x8123 sends 0x01 and
                ' 0x23; intDataLength must fit in one byte.
                bytPacket(3) = CByte((intStartAddress And &H7F00) / &H100)
                bytPacket(4) = CByte(intStartAddress And &HFF)
                bytPacket(5) = CByte(intDataLength)
                PacketFormat(SequenceNunber)
            End If
        Else
            ReDim bytPacket(7)
            bytPacket(1) = 3
            bytPacket(COMMAND_POSITION) = PacketCommand
            bytPacket(3) = CByte((intStartAddress And &H7F00) / &H100)
            bytPacket(4) = CByte(intStartAddress And &HFF)
            bytPacket(5) = CByte(intDataLength)
            PacketFormat(SequenceNunber)

        End If
    End Sub

    ''' <summary>
    ''' Packs characters from strData, left to right, as 4-bit digits starting at offset 3, high
    ''' nibble first (the multiplier runs 16 then 1). Digits map to their values, '-' or 'A' to 0xA,
    ''' '*' or 'B' to 0xB, '#' or 'C' to 0xC, D to F to their hex values, and any other character to
    ''' 0. Once the string is used up, each nibble is padded with 0xA, and characters beyond 2 *
    ''' intLength are ignored. For example, "123" packed into 2 bytes gives 0x12 and 0x3A.
    ''' </summary>
    Friend Sub PlaceStringInPacket(ByVal strData As String, ByVal intLength As Integer)
        Dim bytDigit As Byte
        Dim intDataCharacter As Integer
        Dim i, intMultiplier As Integer
        'Right adjust the string data
        Dim intStringLength As Integer
        intStringLength = strData.Length

        For i = 0 To intLength - 1
            For intMultiplier = &H10 To 1 Step -15
                bytDigit = 0

                If Not intStringLength = 0 Then
                    intDataCharacter = Asc(Left(Right(strData, intStringLength), 1).ToUpper)

                    If intDataCharacter >= 48 And intDataCharacter <= 57 Then
                        bytDigit = CByte(intDataCharacter And &HF)
                    ElseIf intDataCharacter = 45 Or intDataCharacter = 65 Then
                        bytDigit = &HA 'A<
                    ElseIf intDataCharacter = 42 Or intDataCharacter = 66 Then
                        bytDigit = &HB ' B >>
                    ElseIf intDataCharacter = 35 Or intDataCharacter = 67 Then
                        bytDigit = &HC
                    ElseIf intDataCharacter = 68 Then
                        bytDigit = &HD
                    ElseIf intDataCharacter = 69 Then
                        bytDigit = &HE
                    ElseIf intDataCharacter = 70 Then
                        bytDigit = &HF
                    End If
                    intStringLength -= 1
                Else
                    bytDigit = &HA 'check
                End If
                ' Adds rather than assigns, relying on the byte still being zero from the ReDim in
                ' the calling set method.
                bytPacket(LENGTH_POSITION + 2 + i) = bytPacket(LENGTH_POSITION + 2 + i) + bytDigit * CByte(intMultiplier)
            Next
        Next
    End Sub

#Region "Display Command"
    ''' <summary>
    ''' Maps the command byte to a display label. 0x70 shows the combined label because two commands
    ''' share it, and commands not listed here, such as the structured-data and SystemStatus
    ''' commands, give an empty string.
    ''' </summary>
    Public ReadOnly Property CommandText() As String
        Get
            Select Case bytPacket(COMMAND_POSITION)
                Case MideRex.clsPacket.PacketCommands.Ack
                    Return "ACK"
                Case MideRex.clsPacket.PacketCommands.Nak
                    Return "NAK"
                Case MideRex.clsPacket.PacketCommands.SendIdentity
                    Return "SEND ID"
                Case MideRex.clsPacket.PacketCommands.RequestIdentity
                    Return "REQUEST ID"
                Case MideRex.clsPacket.PacketCommands.RequestEepromData
                    Return "REQUEST UPLOAD"
                Case MideRex.clsPacket.PacketCommands.EepromData
                    Return "EEPROM DATA"
                Case MideRex.clsPacket.PacketCommands.SaveEeprom
                    Return "SAVE EEPROM"
                Case MideRex.clsPacket.PacketCommands.Callback
                    Return "CALLBACK"
                Case MideRex.clsPacket.PacketCommands.Validate
                    Return "VALIDATE"
                Case MideRex.clsPacket.PacketCommands.HangUp
                    Return "HANG UP"
                Case MideRex.clsPacket.PacketCommands.ReadTestCallTime
                    Return "READ TSTCALL TIME"
                Case MideRex.clsPacket.PacketCommands.SetTestCallTime
                    Return "SET TST CALL TIME"
                Case MideRex.clsPacket.PacketCommands.PasswordVerify
                    Return "PASSWORD VERIFY"
                Case MideRex.clsPacket.PacketCommands.SetPassword
                    Return "SET PASSWORD"
                Case MideRex.clsPacket.PacketCommands.RequestEventsData
                    Return "REQ UPLOAD STATUS"
                Case MideRex.clsPacket.PacketCommands.EventsData
                    Return "STATUS DATA"
                Case MideRex.clsPacket.PacketCommands.KeypadString
                    Return "KEYPAD STRING"
                Case MideRex.clsPacket.PacketCommands.ReprogramEnquiry
                    Return "REPROGRAM ENQUIRY / SMARTHOUSE CONTROL"
                Case MideRex.clsPacket.PacketCommands.Reprogram
                    Return "REPROGRAM"
                Case MideRex.clsPacket.PacketCommands.ReprogramAddress
                    Return "REPROGRAM ADDRESS"
                Case MideRex.clsPacket.PacketCommands.ReprogramData
                    Return "REPROGRAM DATA"
                Case Else
                    Return ""
            End Select
        End Get
    End Property
#End Region

End Class
''' <summary>
''' Pairs a start and end address; the constructor stores both as given, with no check of their
''' order.
''' </summary>
Public Class AddressRange
    Friend StartAddress As Integer
    Friend EndAddress As Integer

    Friend Sub New(ByVal intStartAddress As Integer, ByVal intEndAddress As Integer)
        Me.StartAddress = intStartAddress
        Me.EndAddress = intEndAddress
    End Sub
End Class
