''' <summary>
''' Compares strings in natural order: runs of digits compare by their value, so COM2 sorts
''' before COM10. Used with Array.Sort for the serial port names.
''' </summary>
Public Class AlphanumComparatorFast
    Implements IComparer(Of String)

    Public Function Compare(ByVal s1 As String, ByVal s2 As String) As Integer Implements IComparer(Of String).Compare

        Dim i1 As Integer = 0
        Dim i2 As Integer = 0

        While i1 < s1.Length AndAlso i2 < s2.Length

            ' Take the next chunk of each string: a run of digits or a run of other characters.
            Dim chunk1 As String = GetChunk(s1, i1)
            Dim chunk2 As String = GetChunk(s2, i2)
            i1 += chunk1.Length
            i2 += chunk2.Length

            Dim result As Integer
            If Char.IsDigit(chunk1(0)) AndAlso Char.IsDigit(chunk2(0)) Then
                ' Compare the values by length once leading zeros are gone, then digit by digit.
                Dim n1 As String = chunk1.TrimStart("0"c)
                Dim n2 As String = chunk2.TrimStart("0"c)
                result = n1.Length.CompareTo(n2.Length)
                If result = 0 Then result = String.CompareOrdinal(n1, n2)
            Else
                result = String.CompareOrdinal(chunk1, chunk2)
            End If
            If result <> 0 Then Return result

        End While

        Return (s1.Length - i1).CompareTo(s2.Length - i2)

    End Function

    Private Shared Function GetChunk(ByVal s As String, ByVal start As Integer) As String
        Dim blnDigits As Boolean = Char.IsDigit(s(start))
        Dim intEnd As Integer = start + 1
        While intEnd < s.Length AndAlso Char.IsDigit(s(intEnd)) = blnDigits
            intEnd += 1
        End While
        Return s.Substring(start, intEnd - start)
    End Function

End Class
