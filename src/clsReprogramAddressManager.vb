''' <summary>
''' Interprets a byte array whose leading bytes form a big-endian address and whose final byte is a
''' data length. The constructor decodes the address once; DataLength then trims that length so it
''' does not pass the product's data length, and getPercentComplete reports the address as a share
''' of that length.
''' </summary>
Friend Class clsReprogramAddressManager
#Region "Private Member Variables"
    Private bytReprogramAddressData() As Byte
    Private intNumberOfAddressBytes As Integer
    Private intAddress As Integer
#End Region
#Region "Exposed Properties"
    Public Property Data() As Byte()
        Get
            Return bytReprogramAddressData
        End Get
        Set(ByVal Value As Byte())
            bytReprogramAddressData = Value
        End Set
    End Property
    Public Property AddressByteLength() As Integer
        Get
            Return intNumberOfAddressBytes
        End Get
        Set(ByVal Value As Integer)
            intNumberOfAddressBytes = Value
        End Set
    End Property
    Public Property Address() As Integer
        Get
            Return intAddress
        End Get
        Set(ByVal Value As Integer)
            intAddress = Value
        End Set
    End Property
    Public ReadOnly Property DataLength(ByVal ProductDataLength As Integer) As Integer
        Get
            Dim CurrentDataLength As Integer
            ' The final byte gives the length, so it ranges from 0 to 255.
            Dim intDataLength As Integer = bytReprogramAddressData(bytReprogramAddressData.Length - 1)
            ' Example: address 1000 with length 64 against a product length of 1024 returns
            ' 1024-1000 = 24.
            If intAddress + intDataLength > ProductDataLength Then
                CurrentDataLength = ProductDataLength - intAddress
            Else
                CurrentDataLength = intDataLength
            End If
            Return CurrentDataLength
        End Get
    End Property
#End Region
#Region "Internal Methods"
    Friend Sub New(ByVal ReprogramAddressData() As Byte)
        bytReprogramAddressData = ReprogramAddressData
        intNumberOfAddressBytes = ReprogramAddressData.Length - 1
        For i = 0 To intNumberOfAddressBytes - 1
            ' Big-endian decode: bytes 1 and 2 before the length byte give 1*256 + 2 = 258; ^
            ' yields a Double, which is converted back to Integer on each addition.
            intAddress += bytReprogramAddressData(i) * 256 ^ (intNumberOfAddressBytes - i - 1)
        Next
    End Sub
    Friend Function getPercentComplete(ByVal ProductDataLength As Integer) As Integer
        ' CInt rounds instead of truncating: address 512 of 1024 gives 50.
        Return CInt(intAddress / ProductDataLength * 100)
    End Function
#End Region
End Class
