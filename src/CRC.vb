''' <summary>
''' Frame check for the link packets: reflected CRC-16, polynomial &HA001, start value 0, no final
''' XOR. The frame carries it low byte first, so a received frame run through it with its CRC gives 0.
''' </summary>
Friend Class CRC

    Public Shared Function Crc16Reverse(ByVal Data() As Byte) As Integer
        Dim intCRC As Integer = 0
        For Each bytData As Byte In Data
            intCRC = intCRC Xor bytData
            For intBit As Integer = 1 To 8
                If (intCRC And 1) = 1 Then
                    intCRC = (intCRC >> 1) Xor &HA001
                Else
                    intCRC = intCRC >> 1
                End If
            Next
        Next
        Return intCRC
    End Function

End Class
