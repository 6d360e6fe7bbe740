''' <summary>
''' Walks a list of address ranges in packets of at most MaximumPacketDataLength bytes. Assigning
''' UDLAddressRanges resets progress and selects the first packet; the caller then reads
''' NextStartAddress and DataLength, sends that packet, and reports its size through
''' PacketLengthSent. Each report advances the start, skips any gap between ranges and sizes the
''' next packet, until IsComplete turns true. Bytes reported, counted against the inclusive total of
''' all ranges, also drive getPercentComplete.
''' </summary>
Friend Class clsAddressManager
#Region "Private Member Variables"
    Private intTotalBytesToSend As Integer
    Private intTotalBytesSent As Integer
    Private intDataLength As Integer
    ''' <summary>
    ''' May be moved forward to the start of the next range by setNextAddressRange, so it is not
    ''' simply the sum of bytes sent.
    ''' </summary>
    Private intNextStartAddress As Integer
    Private intMaximumPacketDataLength As Integer
    Private oAddressRanges As List(Of AddressRange)
#End Region
#Region "Exposed Properties"
    ''' <summary>
    ''' The end of the last range in list order, not necessarily the largest end; an empty list
    ''' makes the index -1 and throws.
    ''' </summary>
    Public ReadOnly Property EndAddress As Integer
        Get
            Return oAddressRanges(oAddressRanges.Count - 1).EndAddress
        End Get
    End Property
#End Region
#Region "Internal Properties"
    Friend Property NextStartAddress() As Integer
        Get
            Return intNextStartAddress
        End Get
        Set(ByVal Value As Integer)
            intNextStartAddress = Value
        End Set
    End Property
    Friend Property DataLength() As Integer
        Get
            Return intDataLength
        End Get
        Set(ByVal Value As Integer)
            intDataLength = Value
        End Set
    End Property
    Friend Property MaximumPacketDataLength() As Integer
        Get
            Return intMaximumPacketDataLength
        End Get
        Set(ByVal Value As Integer)
            intMaximumPacketDataLength = Value
        End Set
    End Property
    Friend Property UDLAddressRanges() As List(Of AddressRange)
        Get
            Return oAddressRanges
        End Get
        Set(ByVal Value As List(Of AddressRange))
            oAddressRanges = Value
            ' The total must be computed before setNextAddressRange sizes the first packet.
            intTotalBytesToSend = getTotalBytes()
            intTotalBytesSent = 0
            intNextStartAddress = 0
            intDataLength = 0
            setNextAddressRange()
        End Set
    End Property
    Friend WriteOnly Property PacketLengthSent() As Integer
        Set(ByVal Value As Integer)
            'update total bytes sent and next StartAddress
            intTotalBytesSent += Value
            ' The start advances by the reported size; setNextAddressRange then jumps over gaps
            ' and recomputes DataLength.
            intNextStartAddress += Value
            setNextAddressRange()
        End Set
    End Property
    Friend ReadOnly Property IsComplete() As Boolean
        Get
            If intTotalBytesSent >= intTotalBytesToSend Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
#End Region
#Region "Internal Methods"
    Friend Sub New(ByVal MaximumPacketDataLength As Integer)
        intMaximumPacketDataLength = MaximumPacketDataLength
    End Sub
#End Region
#Region "Private Methods"
    Private Function getTotalBytes() As Integer
        Dim intTotalBytesToSend As Integer
        For Each oAddressRange As AddressRange In UDLAddressRanges
            ' Ends are inclusive: a range from 256 to 511 contributes 256 bytes.
            intTotalBytesToSend += oAddressRange.EndAddress - oAddressRange.StartAddress + 1
        Next
        Return intTotalBytesToSend
    End Function
    Private Sub setNextAddressRange()
        Dim intEndAddress As Integer
        ' Ranges are checked in list order; the first one whose end is at or past the next start
        ' is used, and a start inside a gap jumps to that range's start. With ranges 0-99 and
        ' 200-299, a start of 100 becomes 200 with end 299.
        For Each oAddressRange As AddressRange In oAddressRanges
            If intNextStartAddress < oAddressRange.StartAddress Then intNextStartAddress = oAddressRange.StartAddress
            If intNextStartAddress <= oAddressRange.EndAddress Then
                intEndAddress = oAddressRange.EndAddress
                Exit For
            End If
        Next
        If intEndAddress = 0 Then
            'We are done so send one byte to avoid setting packet length to zero.
            intDataLength = 1
        ElseIf intNextStartAddress + intMaximumPacketDataLength > intEndAddress Then
            intDataLength = intEndAddress - intNextStartAddress + 1
        Else
            intDataLength = intMaximumPacketDataLength
        End If
    End Sub
    Friend Function getPercentComplete(ByVal MinimumPercent As Integer, ByVal MaximumPercent As Integer) As Integer
        ' Scales the sent fraction linearly into the given band and truncates it: 128 of 512 bytes
        ' with a band of 10 to 90 gives 0.25*80+10 = 30.
        Return Int(CDbl(intTotalBytesSent) / CDbl(intTotalBytesToSend) * (MaximumPercent - MinimumPercent) + MinimumPercent)
    End Function
#End Region
End Class
