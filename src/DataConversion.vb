''' <summary>
''' Packs strings into fixed regions of a byte buffer and reads them back, using nibble (BCD-style),
''' binary, hex and ASCII layouts. Each Place method writes a span the caller gives, starting at a
''' given index, and fills unused positions with a padding or terminator value. Several of them add
''' nibbles onto the existing bytes instead of assigning them, so those spans must be zeroed before
''' the call. The get functions walk the same spans high nibble first and pair with the Place
''' methods: getHexString reverses PlaceHexStringInMessage, and getBCDString reads digits up to the
''' terminator that PlaceUserCodeInMessage writes. getBitValue builds single-bit flag values.
''' </summary>
Friend Class DataConversion

#Region " Byte Buffers "
#Region " Place PhoneNumber "
    ''' <summary>
    ''' Encodes a phone number as one nibble per character, high nibble first, over CInt(Length / 2)
    ''' bytes: digits as themselves, '-' as 10, '*' as 11, '#' as 12 and any other character as 0.
    ''' The nibble right after the last character gets 14 and the rest get 0, so "12#" with Length 6
    ''' gives bytes &amp;H12, &amp;HCE, &amp;H00. A number with Length or more characters is cut off
    ''' and gets no 14.
    ''' </summary>
    Public Shared Sub PlacePhoneNoInMessage( _
    ByVal bytMessageBuffer() As Byte, _
    ByVal StartByte As Integer, _
    ByVal PhoneNumber As String, _
    ByVal Length As Integer)

        Dim bytNibble As Byte
        Dim intStringByteCounter As Integer
        Dim intByteCounter As Integer
        Dim intNibbleCounter As Integer
        Dim strDigit As String


        intStringByteCounter = 0
        For intByteCounter = 0 To CInt(Length / 2) - 1
            ' Runs twice per byte, with 16 for the high nibble and 1 for the low one; the
            ' multiplier shifts the nibble into place, and its lowest bit (0 then 1) is the
            ' nibble's index inside the byte.
            For intNibbleCounter = 16 To 1 Step -15

                If intStringByteCounter < PhoneNumber.Length Then

                    strDigit = Char.ToUpper(PhoneNumber(intStringByteCounter))

                    If strDigit Like "[0-9]" Then
                        bytNibble = CByte(strDigit)
                    ElseIf strDigit Like "[-]" Then
                        bytNibble = 10
                    ElseIf strDigit Like "[*]" Then
                        bytNibble = 11
                    ElseIf strDigit Like "[#]" Then
                        bytNibble = 12
                    Else
                        bytNibble = 0
                    End If

                    ' Every character uses a nibble, mapped or not, so this count also equals the
                    ' position of the next nibble written.
                    intStringByteCounter = intStringByteCounter + 1
                Else
                    ' Compares the absolute nibble position with the character count, so the stop
                    ' value lands only in the nibble that follows the last character.
                    If (intByteCounter * 2 + (intNibbleCounter And 1)) = PhoneNumber.Length Then
                        bytNibble = 14
                    Else
                        bytNibble = 0
                    End If
                End If
                ' Adds instead of assigning so that the two nibbles of a byte merge; the byte must
                ' be zero beforehand, otherwise the sum can exceed 255 and the Byte addition
                ' throws an OverflowException.
                bytMessageBuffer(StartByte + intByteCounter) += CByte(bytNibble * intNibbleCounter)
            Next
        Next

    End Sub

#End Region
#Region " Place PhoneNumber "
    ''' <summary>
    ''' Same encoding as the other overload, but the nibble after the last character is StopNibble
    ''' instead of 14; a StopNibble above 15 makes the high-nibble product exceed a byte, and CByte
    ''' throws.
    ''' </summary>
    Public Shared Sub PlacePhoneNoInMessage( _
    ByVal bytMessageBuffer() As Byte, _
    ByVal StartByte As Integer, _
    ByVal PhoneNumber As String, _
    ByVal Length As Integer, _
    ByVal StopNibble As Byte)

        Dim bytNibble As Byte
        Dim intStringByteCounter As Integer
        Dim intByteCounter As Integer
        Dim intNibbleCounter As Integer
        Dim strDigit As String


        intStringByteCounter = 0
        For intByteCounter = 0 To CInt(Length / 2) - 1
            For intNibbleCounter = 16 To 1 Step -15

                If intStringByteCounter < PhoneNumber.Length Then

                    strDigit = Char.ToUpper(PhoneNumber(intStringByteCounter))

                    If strDigit Like "[0-9]" Then
                        bytNibble = CByte(strDigit)
                    ElseIf strDigit Like "[-]" Then
                        bytNibble = 10
                    ElseIf strDigit Like "[*]" Then
                        bytNibble = 11
                    ElseIf strDigit Like "[#]" Then
                        bytNibble = 12
                    Else
                        bytNibble = 0
                    End If

                    intStringByteCounter = intStringByteCounter + 1
                Else
                    If (intByteCounter * 2 + (intNibbleCounter And 1)) = PhoneNumber.Length Then
                        bytNibble = StopNibble
                    Else
                        bytNibble = 0
                    End If
                End If
                bytMessageBuffer(StartByte + intByteCounter) += CByte(bytNibble * intNibbleCounter)
            Next
        Next

    End Sub

#End Region
#Region " Place String "
    ''' <summary>
    ''' Packs a hex-like string one nibble per character: digits as themselves, 'A' or '-' as 10,
    ''' 'B' or '*' as 11, 'C' or '#' as 12, 'D' to 'F' as 13 to 15, and anything else as 0.
    ''' Positions past the string get 10, so "12" with intLength 4 gives &amp;H12, &amp;HAA, which
    ''' getPhoneNoString reads back as "12" after trimming its trailing hyphens.
    ''' </summary>
    Public Shared Sub PlaceStringInMessage( _
    ByVal bytMessageBuffer() As Byte, _
    ByVal intStartByte As Integer, _
    ByVal strDataString As String, _
    ByVal intLength As Integer)

        Dim bytNibble As Byte
        Dim strDigit As String
        Dim intStringByteCounter As Integer
        Dim intByteCounter As Integer
        Dim intNibbleCounter As Integer


        intStringByteCounter = 0
        For intByteCounter = 0 To CInt(intLength / 2) - 1
            For intNibbleCounter = 16 To 1 Step -15
                ' Reset for each nibble so that a character matching none of the patterns encodes
                ' as 0 instead of keeping the previous nibble.
                bytNibble = 0

                If intStringByteCounter < strDataString.Length Then
                    strDigit = Char.ToUpper(strDataString(intStringByteCounter))

                    If strDigit Like "[0-9]" Then
                        bytNibble = CByte(strDigit)
                    ElseIf strDigit Like "[A-]" Then
                        bytNibble = 10
                    ElseIf strDigit Like "[B*]" Then
                        bytNibble = 11
                    ElseIf strDigit Like "[C#]" Then
                        bytNibble = 12
                    ElseIf strDigit = "D" Then
                        bytNibble = 13
                    ElseIf strDigit = "E" Then
                        bytNibble = 14
                    ElseIf strDigit = "F" Then
                        bytNibble = 15
                    End If

                    intStringByteCounter += 1
                Else
                    bytNibble = 10
                End If
                ' Added to the existing byte, so the target bytes must start at zero.
                bytMessageBuffer(intStartByte + intByteCounter) += CByte(bytNibble * intNibbleCounter)
            Next
        Next

    End Sub
#End Region
#Region " Place String "
    ''' <summary>
    ''' Same mapping as the overload above, with FillValue in place of the fixed padding 10;
    ''' FillValue must be 0 to 15, because larger values times 16 no longer fit the CByte
    ''' conversion.
    ''' </summary>
    Public Shared Sub PlaceStringInMessage( _
    ByVal bytMessageBuffer() As Byte, _
    ByVal intStartByte As Integer, _
    ByVal strDataString As String, _
    ByVal intLength As Integer, _
    ByVal FillValue As Integer)

        Dim bytNibble As Integer
        Dim strDigit As String
        Dim intStringByteCounter As Integer
        Dim intByteCounter As Integer
        Dim intNibbleCounter As Integer


        intStringByteCounter = 0
        For intByteCounter = 0 To CInt(intLength / 2) - 1
            For intNibbleCounter = 16 To 1 Step -15
                bytNibble = 0

                If intStringByteCounter < strDataString.Length Then
                    strDigit = Char.ToUpper(strDataString(intStringByteCounter))

                    If strDigit Like "[0-9]" Then
                        bytNibble = CInt(strDigit)
                    ElseIf strDigit Like "[A-]" Then
                        bytNibble = 10
                    ElseIf strDigit Like "[B*]" Then
                        bytNibble = 11
                    ElseIf strDigit Like "[C#]" Then
                        bytNibble = 12
                    ElseIf strDigit = "D" Then
                        bytNibble = 13
                    ElseIf strDigit = "E" Then
                        bytNibble = 14
                    ElseIf strDigit = "F" Then
                        bytNibble = 15
                    End If

                    intStringByteCounter += 1
                Else
                    bytNibble = FillValue
                End If
                bytMessageBuffer(intStartByte + intByteCounter) += CByte(bytNibble * intNibbleCounter)
            Next
        Next

    End Sub
#End Region
#Region " Place Ascii "
    ''' <summary>
    ''' Copies one character code per byte into exactly Length bytes. A longer string is truncated,
    ''' and a shorter one is followed by zero bytes, which getAsciiString uses as its end marker.
    ''' Bytes are assigned, so the span need not be cleared first.
    ''' </summary>
    Public Shared Sub PlaceAsciiInBuffer( _
    ByVal MemoryBuffer() As Byte, _
    ByVal StartAddress As Integer, _
    ByVal StringData As String, _
    ByVal Length As Integer)

        Dim intCounter As Integer

        For intCounter = 0 To Length - 1
            If intCounter <= StringData.Length - 1 Then
                MemoryBuffer(StartAddress + intCounter) = CByte(Asc(StringData.Substring(intCounter, 1)))
            Else
                MemoryBuffer(StartAddress + intCounter) = 0
            End If
        Next

    End Sub
#End Region
#Region " Place Binary String "
    Public Shared Sub PlaceBinaryStringInMessage( _
    ByVal MessageBuffer() As Byte, _
    ByVal StartByte As Integer, _
    ByVal BinaryString As String, _
    ByVal ByteLength As Integer)


        Dim intByteCounter As Integer
        Dim intByteValue As Integer
        Dim intBitcounter As Integer


        ' Left padding right-aligns the bits, so "101" with ByteLength 1 becomes "00000101" and
        ' yields 5. A string longer than ByteLength*8 is not padded, and only its leftmost
        ' ByteLength*8 characters are read.
        BinaryString = BinaryString.PadLeft(ByteLength * 8, "0"c)
        For intByteCounter = 0 To ByteLength - 1
            intByteValue = 0
            intBitcounter = 0
            Do
                intByteValue = intByteValue * 2
                ' Bits are read most significant first, doubling the running value at each step;
                ' any character other than '1' counts as a 0 bit.
                If BinaryString(intBitcounter + intByteCounter * 8) = "1" Then
                    intByteValue += 1
                End If
                intBitcounter += 1
            Loop Until intBitcounter > 7
            MessageBuffer(StartByte + intByteCounter) = CByte(intByteValue)

        Next


    End Sub

#End Region
#Region " Place RadioCode String"
    ''' <summary>
    ''' Chooses the layout by length: exactly 16 characters are taken as bits, exactly 4 as hex
    ''' digits aligned to the first bytes, and any other length as hex right-aligned by
    ''' PlaceHexStringInMessage.
    ''' </summary>
    Public Shared Sub PlaceRadioCodeStringInMessage( _
    ByVal MessageBuffer() As Byte, _
    ByVal StartByte As Integer, _
    ByVal RadioCodeString As String, _
    ByVal ByteLength As Integer)

        If RadioCodeString.Length = 16 Then
            PlaceBinaryStringInMessage(MessageBuffer, StartByte, RadioCodeString, ByteLength)
        Else
            If RadioCodeString.Length = 4 Then
                ' Right padding puts the four digits at the start: "12AB" with ByteLength 3
                ' becomes "12AB00", giving bytes &H12, &HAB, &H00, whereas a 5-character string is
                ' left-padded instead.
                RadioCodeString = RadioCodeString.PadRight(ByteLength * 2, "0"c)
            End If
            PlaceHexStringInMessage(MessageBuffer, StartByte, RadioCodeString, ByteLength)
        End If

    End Sub

#End Region
#Region " Place Hex String in Message "
    Friend Shared Sub PlaceHexStringInMessage( _
    ByVal MessageBuffer() As Byte, _
    ByVal StartByte As Integer, _
    ByVal HexString As String, _
    ByVal ByteLength As Integer)

        Dim intByteCounter As Integer

        ' Left padding right-aligns the value, so "ABC" with ByteLength 2 becomes "0ABC", giving
        ' bytes &H0A, &HBC. A longer string is not shortened, and only its leftmost ByteLength*2
        ' digits are used.
        HexString = HexString.PadLeft(ByteLength * 2, "0"c)

        For intByteCounter = 0 To ByteLength - 1
            ' The "&H" prefix makes CByte parse the two characters as hex; a non-hex character
            ' makes the conversion throw.
            MessageBuffer(StartByte + intByteCounter) = CByte("&H" & HexString.Substring(intByteCounter * 2, 2))
        Next

    End Sub

#End Region
#Region " Place User Code in Message "
    ''' <summary>
    ''' Writes intLength nibbles, each user-code character as one hex digit, then FillValue for
    ''' every remaining position; odd counters go to the high nibble of byte (intCounter - 1) \ 2.
    ''' "123" with intLength 6 and FillValue 15 gives &amp;H12, &amp;H3F, &amp;HFF. An odd intLength
    ''' leaves the low nibble of the last byte untouched.
    ''' </summary>
    Friend Shared Sub PlaceUserCodeInMessage( _
    ByVal bytMessageBuffer() As Byte, _
    ByVal intStartByte As Integer, _
    ByVal strUserCode As String, _
    ByVal intLength As Integer, _
    ByVal FillValue As Byte)

        Dim intCounter As Integer
        Dim intCodeLength As Integer
        Dim bytNibble As Byte

        intCodeLength = strUserCode.Length

        For intCounter = 1 To intLength
            If intCounter <= intCodeLength Then
                bytNibble = CByte("&H" & strUserCode(intCounter - 1))
            Else
                bytNibble = FillValue
            End If
            If intCounter Mod 2 = 1 Then
                ' Only the high nibble is shifted; a FillValue above 15 would overflow this CByte.
                bytNibble = CByte(bytNibble * 16)
            End If
            ' Added onto the byte so that the high and low nibbles combine; the span must be
            ' zeroed before the call.
            bytMessageBuffer((intCounter - 1) \ 2 + intStartByte) += bytNibble
        Next

    End Sub

    ''' <summary>
    ''' Works like the overload above but ends the code with a 14 nibble and zero-fills the rest:
    ''' "123" with intLength 6 gives &amp;H12, &amp;H3E, &amp;H00, which getBCDString reads back as
    ''' "123". A code of intLength characters or more gets no 14.
    ''' </summary>
    Friend Shared Sub PlaceUserCodeInMessage( _
     ByVal bytMessageBuffer() As Byte, _
     ByVal intStartByte As Integer, _
     ByVal strUserCode As String, _
     ByVal intLength As Integer)

        Dim intCounter As Integer
        Dim intCodeLength As Integer
        Dim bytNibble As Byte

        intCodeLength = strUserCode.Length

        For intCounter = 1 To intLength
            If intCounter <= intCodeLength Then
                bytNibble = CByte("&H" & strUserCode(intCounter - 1))
            ElseIf intCounter = intCodeLength + 1 Then
                bytNibble = 14
            Else
                bytNibble = 0
            End If
            If intCounter Mod 2 = 1 Then
                bytNibble = CByte(bytNibble * 16)
            End If
            bytMessageBuffer((intCounter - 1) \ 2 + intStartByte) += bytNibble
        Next

    End Sub
#End Region
#End Region
#Region " Get Data Strings "

    ''' <summary>
    ''' Reads up to intLength nibbles, high nibble first, and stops at the first one above 9, so a
    ''' terminator or padding ends the string; bytes &amp;H12, &amp;H3E give "123". A leading
    ''' non-digit nibble returns an empty string.
    ''' </summary>
    Public Shared Function getBCDString( _
    ByVal bytDataBuffer() As Byte, _
    ByVal intStartAddress As Integer, _
    ByVal intLength As Integer) As String

        Dim strBCDValue As String
        Dim intNibble As Integer
        Dim intNibbleCounter As Integer

        strBCDValue = ""

        For intNibbleCounter = 1 To intLength
            ' Nibble n lives in byte (n - 1) \ 2; an odd n takes the high half via \ 16, and an
            ' even n takes the low half via And &HF.
            intNibble = bytDataBuffer(intStartAddress + ((intNibbleCounter - 1) \ 2))
            If intNibbleCounter Mod 2 = 0 Then
                intNibble = intNibble And &HF
            Else
                intNibble = intNibble \ 16
            End If

            If intNibble > 9 Then Exit For
            strBCDValue = strBCDValue & intNibble.ToString
        Next


        Return strBCDValue

    End Function

    ''' <summary>
    ''' Emits eight characters per byte, most significant bit first, reversing
    ''' PlaceBinaryStringInMessage; &amp;H05 gives "00000101".
    ''' </summary>
    Public Shared Function getBinaryString( _
    ByVal DataBuffer() As Byte, _
    ByVal StartAddress As Integer, _
    ByVal ByteLength As Integer) As String

        Dim intCounter As Integer
        Dim intBitCounter As Integer
        Dim intByteValue As Integer
        Dim strValue As String

        strValue = ""
        For intCounter = 1 To ByteLength

            intByteValue = DataBuffer(StartAddress + (intCounter - 1))
            For intBitCounter = 7 To 0 Step -1
                If (intByteValue And CInt(2 ^ intBitCounter)) = 0 Then
                    strValue += "0"
                Else
                    strValue += "1"
                End If
            Next
        Next
        Return strValue
    End Function

    Public Shared Function getHexString( _
    ByVal bytDataBuffer() As Byte, _
    ByVal intStartAddress As Integer, _
    ByVal intByteLength As Integer) As String

        Dim strValue As String
        Dim intCounter As Integer

        strValue = ""
        For intCounter = 0 To intByteLength - 1
            ' X2 gives two uppercase digits per byte, including any leading zero, so the result
            ' has 2 * intByteLength characters and can be passed back to PlaceHexStringInMessage
            ' unchanged.
            strValue += bytDataBuffer(intStartAddress + intCounter).ToString("X2")
        Next


        Return strValue

    End Function
    ''' <summary>
    ''' Decodes nibbles with the phone mapping: digits, 10 as '-', 11 as '*', 12 as '#'. Nibbles 13
    ''' to 15 add nothing but do not stop the scan. Every trailing hyphen is trimmed, which removes
    ''' the 10 padding written by PlaceStringInMessage as well as any hyphens that were part of the
    ''' number.
    ''' </summary>
    Public Shared Function getPhoneNoString( _
    ByVal bytDataBuffer() As Byte, _
    ByVal intStartAddress As Integer, _
    ByVal intLength As Integer) As String

        Dim strPhoneNo As String
        Dim intNibble As Integer
        Dim intNibbleCounter As Integer

        strPhoneNo = ""
        For intNibbleCounter = 1 To intLength
            intNibble = bytDataBuffer(intStartAddress + ((intNibbleCounter - 1) \ 2))
            If intNibbleCounter Mod 2 = 0 Then
                intNibble = intNibble And &HF
            Else
                intNibble = intNibble \ 16
            End If

            If intNibble < 10 Then
                strPhoneNo = strPhoneNo & intNibble.ToString
            ElseIf intNibble = 10 Then
                strPhoneNo = strPhoneNo & "-"
            ElseIf intNibble = 11 Then
                strPhoneNo = strPhoneNo & "*"
            ElseIf intNibble = 12 Then
                strPhoneNo = strPhoneNo & "#"
            End If
        Next

        Return strPhoneNo.TrimEnd("-"c)


    End Function
    ''' <summary>
    ''' Reads at most intLength bytes as character codes and stops at the first zero byte, which is
    ''' the padding PlaceAsciiInBuffer writes.
    ''' </summary>
    Public Shared Function getAsciiPhoneNoString( _
    ByVal bytDataBuffer() As Byte, _
    ByVal intStartAddress As Integer, _
    ByVal intLength As Integer) As String

        Dim strValue As String
        Dim intCounter As Integer
        Dim intByteValue As Integer

        strValue = ""
        For intCounter = 0 To intLength - 1
            intByteValue = bytDataBuffer(intStartAddress + intCounter)
            If intByteValue = 0 Then Exit For
            strValue = strValue & Chr(intByteValue)
        Next

        Return strValue


    End Function
    ''' <summary>
    ''' Reads the same way as getAsciiPhoneNoString: characters until the first zero byte or
    ''' intLength bytes, whichever comes first.
    ''' </summary>
    Public Shared Function getAsciiString( _
    ByVal bytDataBuffer() As Byte, _
    ByVal intStartAddress As Integer, _
    ByVal intLength As Integer) As String

        Dim strValue As String
        Dim intCounter As Integer
        Dim intByteValue As Integer
        strValue = ""

        For intCounter = 0 To intLength - 1
            intByteValue = bytDataBuffer(intStartAddress + intCounter)
            If intByteValue = 0 Then Exit For
            strValue = strValue & Chr(intByteValue)
        Next

        Return strValue

    End Function

    ''' <summary>
    ''' Uses the phone mapping without '-': nibble 10 is dropped along with 13 to 15, the scan never
    ''' stops early, and nothing is trimmed. Bytes &amp;H1A, &amp;HB2 with intLength 4 therefore
    ''' give "1*2".
    ''' </summary>
    Public Shared Function getTuneString( _
    ByVal bytDataBuffer() As Byte, _
    ByVal intStartAddress As Integer, _
    ByVal intLength As Integer) As String

        Dim strPhoneNo As String
        Dim intNibble As Integer
        Dim intNibbleCounter As Integer

        strPhoneNo = ""
        For intNibbleCounter = 1 To intLength
            intNibble = bytDataBuffer(intStartAddress + ((intNibbleCounter - 1) \ 2))
            If intNibbleCounter Mod 2 = 0 Then
                intNibble = intNibble And &HF
            Else
                intNibble = intNibble \ 16
            End If

            If intNibble < 10 Then
                strPhoneNo = strPhoneNo & intNibble.ToString
            ElseIf intNibble = 11 Then
                strPhoneNo = strPhoneNo & "*"
            ElseIf intNibble = 12 Then
                strPhoneNo = strPhoneNo & "#"
            End If
        Next

        Return strPhoneNo

    End Function
    ''' <summary>
    ''' Reads digits as getBCDString does, up to the first nibble above 9. With FixedLength the
    ''' result is left-padded with '0' to Length characters, so &amp;H12, &amp;H3E with Length 4
    ''' gives "0123" instead of "123".
    ''' </summary>
    Friend Shared Function getZensaVioClientAccountNumberString( _
    ByVal DataBuffer() As Byte, _
    ByVal StartAddress As Integer, _
    ByVal Length As Integer, _
    ByVal FixedLength As Boolean) As String

        Dim strValue As String
        Dim intNibble As Integer
        Dim intNibbleCounter As Integer

        strValue = ""
        For intNibbleCounter = 1 To Length
            intNibble = DataBuffer(StartAddress + ((intNibbleCounter - 1) \ 2))
            If intNibbleCounter Mod 2 = 0 Then
                intNibble = intNibble And &HF
            Else
                intNibble = intNibble \ 16
            End If

            If intNibble > 9 Then Exit For
            strValue = strValue & intNibble.ToString
        Next

        If FixedLength Then
            Return strValue.PadLeft(Length, "0"c)
        Else
            Return strValue
        End If
    End Function
#End Region
    ''' <summary>
    ''' Returns the flag value 2 ^ BitNumber for a set flag and 0 otherwise; BitNumber 3 gives 8.
    ''' BitNumber must be 0 to 7 to fit a byte, and results for different bits can be added into one
    ''' flag byte.
    ''' </summary>
    Friend Shared Function getBitValue(ByVal Value As Boolean, ByVal BitNumber As Integer) As Byte
        If Value Then
            Return CByte(2 ^ BitNumber)
        Else
            Return 0
        End If
    End Function

End Class
