' Builds one "FieldName = value, " fragment per database column from a product byte array handed
' to the constructor. Each method decodes a value at a given offset, whether a bit, nibble, byte,
' 16-bit word, ASCII digits or text. It passes that value, the row's current value for the same
' column and a ProductOption to the matching CheckData function, and formats whatever comes back.
' String results are wrapped in single quotes with embedded quotes doubled. Every fragment ends
' with ", ", so callers can join them into one SET list.
Option Explicit On

Public Class clsSQLEncoder
    ''' <summary>
    ''' Holds the array reference given to New, not a copy, so later changes the caller makes to
    ''' that array show up in every decode.
    ''' </summary>
    Friend bytProductData() As Byte
    Public Sub New(ByVal ProductData() As Byte)
        bytProductData = ProductData
    End Sub
#Region " Create an SQL Old Product Array String for inserting into the DataBase "

  ''' <summary>
  ''' Tests one bit of a single byte: BitNumber 3 gives mask 8, so a byte of 12 yields True.
  ''' BitNumber must be 0 to 7, because CByte(2 ^ 8) overflows.
  ''' </summary>
  Public Function getNewSQLBoolean( _
                            ByVal FieldName As String _
                            , ByVal Address As Integer _
                            , ByVal BitNumber As Integer _
                            , ByVal ProductOption As Integer _
                            , ByVal dbRow As DataRow) As String
        Dim blnData As Boolean

        blnData = ((bytProductData(Address) And CByte(2 ^ BitNumber)) <> 0)
        getNewSQLBoolean = FieldName & " = " & CheckData.CheckBoolean(blnData, dbRow(FieldName), ProductOption).ToString & ", "
    End Function
    Public Function getNewSQLBooleanW16( _
                           ByVal FieldName As String _
                           , ByVal Address As Integer _
                           , ByVal Bit As Integer _
                           , ByVal ProductOption As Integer _
                           , ByVal dbRow As DataRow) As String
        ' Combines two bytes with the high byte first, as getBigIndianValue16 does, so Bit may
        ' range over 0 to 15.
        Dim intData As Integer = getBigIndianValue16(bytProductData, Address)
        getNewSQLBooleanW16 = FieldName & " = " & CheckData.CheckBoolean((intData And CInt(2 ^ Bit)) <> 0, dbRow(FieldName), ProductOption).ToString & ", "
    End Function
    Public Function getNewSQLBooleanValue( _
                           ByVal FieldName As String _
                           , ByVal Address As Integer _
                           , ByVal Bit As Integer _
                           , ByVal ProductOption As Integer _
                           , ByVal dbRow As DataRow _
                           , ByRef ReturnBool As Boolean) As String
        ' Also hands the decoded flag back through ReturnBool, so the caller can act on the raw
        ' bit whatever CheckBoolean returns.
        ReturnBool = ((bytProductData(Address) And CInt(2 ^ Bit)) <> 0)
        getNewSQLBooleanValue = FieldName & " = " & CheckData.CheckBoolean(ReturnBool, dbRow(FieldName), ProductOption).ToString & ", "
    End Function

    Public Function getNewSQLNibble( _
                            ByVal FieldName As String _
                            , ByVal Address As Integer _
                            , ByVal NibbleNumber As Integer _
                            , ByVal ProductOption As Integer _
                            , ByVal dbRow As DataRow) As String

        Dim bytData As Byte

        bytData = bytProductData(Address)

        ' NibbleNumber 1 selects the high half, so 167 (A7 hex) \ 16 gives 10. Any other value
        ' selects the low half, so 167 And 15 gives 7.
        If NibbleNumber = 1 Then
            bytData = bytData \ (2 ^ 4)
        Else
            bytData = bytData And ((2 ^ 4) - 1)
        End If


        getNewSQLNibble = FieldName & " = " & CheckData.CheckByte(bytData, dbRow(FieldName), ProductOption).ToString & ", "

    End Function

    Public Function getNewSQLByte( _
                           ByVal FieldName As String _
                           , ByVal Address As Integer _
                           , ByVal ProductOption As Integer _
                           , ByVal dbRow As DataRow) As String

        getNewSQLByte = FieldName & " = " & CheckData.CheckByte(bytProductData(Address), dbRow(FieldName), ProductOption).ToString & ", "
    End Function
    ''' <summary>
    ''' Builds exactly the same fragment as the two-argument getNewSQLByte.
    ''' </summary>
    Public Function getNewSQLByte0( _
                  ByVal FieldName As String _
                  , ByVal Address As Integer _
                  , ByVal ProductOption As Integer _
                  , ByVal dbRow As DataRow) As String

        getNewSQLByte0 = FieldName & " = " & CheckData.CheckByte(bytProductData(Address), dbRow(FieldName), ProductOption).ToString & ", "
    End Function

    ''' <summary>
    ''' Adds a signed offset to the stored byte before checking: a byte of 10 with AddToData -4
    ''' passes 6 to CheckByte.
    ''' </summary>
    Public Function getNewSQLByte( _
                        ByVal FieldName As String _
                        , ByVal AddToData As Integer _
                        , ByVal Address As Integer _
                        , ByVal ProductOption As Integer _
                        , ByVal dbRow As DataRow) As String


        'get address of value ByVal addtodata.
        ' eg = prodarray(address) + 4 (may need to be negative)

        getNewSQLByte = FieldName & " = " & CheckData.CheckByte(bytProductData(Address) + AddToData, dbRow(FieldName), ProductOption).ToString & ", "
    End Function
    ''' <summary>
    ''' Takes the value from the caller instead of reading the product array.
    ''' </summary>
    Public Function getNewSQLByteV( _
                       ByVal FieldName As String _
                       , ByVal Value As Byte _
                       , ByVal ProductOption As Integer _
                       , ByVal dbRow As DataRow) As String

        getNewSQLByteV = FieldName & " = " & CheckData.CheckByte(Value, dbRow(FieldName), ProductOption).ToString & ", "
    End Function
    Public Function getNewSQLInteger( _
                        ByVal FieldName As String _
                        , ByVal AddToData As Integer _
                        , ByVal Address As Integer _
                        , ByVal ProductOption As Integer _
                        , ByVal dbRow As DataRow) As String

        ' Reads only one byte, adds the offset, and checks the sum with CheckInteger rather than
        ' CheckByte.
        getNewSQLInteger = FieldName & " = " & CheckData.CheckInteger(bytProductData(Address) + AddToData, dbRow(FieldName), ProductOption).ToString & ", "
    End Function
    Public Function getNewSQLIntegerAscii( _
                        ByVal FieldName As String _
                        , ByVal Address As Integer _
                        , ByVal Length As Integer _
                        , ByVal ProductOption As Integer _
                        , ByVal dbRow As DataRow) As String

        ' A VB array declared with Length as its bound holds Length + 1 elements, and the extra
        ' last byte stays zero. Array.Copy throws if Address + Length runs past the end of the
        ' product array.
        Dim ProdData(Length) As Byte
        Dim AsciiDeci As Integer = 0
        Array.Copy(bytProductData, Address, ProdData, 0, Length)
        Dim i As Integer
        ' Reads leading ASCII digits until the first non-digit. For example, bytes "12A" leave i
        ' at 2 and AsciiDeci at 12.
        For i = 0 To Length - 1
            If ProdData(i) >= 48 AndAlso ProdData(i) <= 57 Then
                AsciiDeci *= 10
                AsciiDeci += ProdData(i) - 48
            Else
                Exit For
            End If
        Next
        ' When the first byte is not a digit, or Length is 0, i stays 0, so -1 is passed on
        ' instead of 0.
        If i = 0 Then AsciiDeci = -1

        getNewSQLIntegerAscii = FieldName & " = " & CheckData.CheckInteger(AsciiDeci, dbRow(FieldName), ProductOption) & ", "
    End Function
    Public Function getNewSQLString( _
                        ByVal FieldName As String _
                        , ByVal Address As Integer _
                        , ByVal Length As Integer _
                        , ByVal ProductOption As Integer _
                        , ByVal dbRow As DataRow) As String
        Dim ProdData(Length) As Byte

        Array.Copy(bytProductData, Address, ProdData, 0, Length)
        For i As Integer = 0 To Length - 1
            ' Zeroes any byte of 128 or more, so only 7-bit values reach getAsciiString.
            If ProdData(i) >= 128 Then ProdData(i) = 0
        Next
        ' The current row value is compared as text. Single quotes in the result are doubled so
        ' the value stays inside its SQL quotes.
        getNewSQLString = FieldName & " = '" & CheckData.CheckString(DataConversion.getAsciiString(ProdData, 0, Length), dbRow(FieldName).ToString, ProductOption).Replace("'", "''") & "', "
    End Function

    Public Function getNewSQLBits( _
                        ByVal FieldName As String _
                        , ByVal Address As Integer _
                        , ByVal BitMask As Integer _
                        , ByVal ProductOption As Integer _
                        , ByVal dbRow As DataRow) As String

        ' Masks without shifting, so 181 (B5 hex) And 15 gives 5. High mask bits therefore keep
        ' their place value.
        getNewSQLBits = FieldName & " = " & CheckData.CheckByte(bytProductData(Address) And BitMask, dbRow(FieldName), ProductOption).ToString & ", "
    End Function

    Public Function getNewSQLByteBits( _
                        ByVal FieldName As String _
                        , ByVal Address As Integer _
                        , ByVal BitMask As Integer _
                        , ByVal BitsShiftRight As Integer _
                        , ByVal ProductOption As Integer _
                        , ByVal dbRow As DataRow) As String

        ' Masks and then shifts right by integer division: 181 And 240 gives 176, and 176 \ 16
        ' gives 11.
        getNewSQLByteBits = FieldName & " = " & CheckData.CheckByte((bytProductData(Address) And BitMask) \ CInt(2 ^ BitsShiftRight), dbRow(FieldName), ProductOption).ToString & ", "

    End Function

    Public Function getNewSQLBCDString( _
                        ByVal FieldName As String _
                        , ByVal Address As Integer _
                        , ByVal Length As Integer _
                        , ByVal ProductOption As Integer _
                        , ByVal dbRow As DataRow) As String
        ' The BCD-decoded text goes through the same CheckString call and quote doubling as
        ' getNewSQLString.
        getNewSQLBCDString = FieldName & " = '" & CheckData.CheckString(DataConversion.getBCDString(bytProductData, Address, Length), dbRow(FieldName).ToString, ProductOption).Replace("'", "''") & "', "
    End Function
    Public Function getNewSQLHexString( _
                        ByVal FieldName As String _
                        , ByVal Address As Integer _
                        , ByVal Length As Integer _
                        , ByVal ProductOption As Integer _
                        , ByVal dbRow As DataRow) As String
        ' Renders Length bytes from Address through getHexString, then checks and escapes the
        ' result like the other string fields.
        getNewSQLHexString = FieldName & " = '" & CheckData.CheckString(DataConversion.getHexString(bytProductData, Address, Length), dbRow(FieldName).ToString, ProductOption).Replace("'", "''") & "', "
    End Function
    Public Function getNewSQLPhoneNumberString( _
                        ByVal FieldName As String _
                        , ByVal Address As Integer _
                        , ByVal Length As Integer _
                        , ByVal ProductOption As Integer _
                        , ByVal dbRow As DataRow) As String
        ' Uses getPhoneNoString for the bytes and then follows the same check-and-escape path.
        getNewSQLPhoneNumberString = FieldName & " = '" & CheckData.CheckString(DataConversion.getPhoneNoString(bytProductData, Address, Length), dbRow(FieldName).ToString, ProductOption).Replace("'", "''") & "', "
    End Function

    ''' <summary>
    ''' Works on any array passed in, not just bytProductData. MSBAddress + 1 must also lie inside
    ''' that array.
    ''' </summary>
    Public Function getBigIndianValue16(ByVal DataArray() As Byte, ByVal MSBAddress As Integer) As Integer
        ' The high byte comes first: bytes 18 and 52 give 18 * 256 + 52 = 4660. The largest
        ' possible result, 65535, fits easily in an Integer.
        Return DataArray(MSBAddress) * 256 + DataArray(MSBAddress + 1)
    End Function

#End Region


End Class
