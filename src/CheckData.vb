''' <summary>
''' Shared helpers for an options editor. The Check functions compare a value about to be stored
''' with its current setting, mark that option's slot in a shared change-flag array when they
''' differ, and hand the value back. The Validate functions test a TextBox entry, show a message on
''' failure and put back earlier text. ResetItemsChanged must run first to size the flag array,
''' which OptionsChanged then exposes. Three decoders turn packed bytes into phone, uppercase-hex or
''' lowercase-hex text before the same comparison, reading two 4-bit nibbles per byte with the high
''' nibble first. CheckDuplicateClientAccountNumber queries four tables through
''' ScanTableForDuplicateAccountNumber and lets the user cancel when another customer already uses
''' an account number.
''' </summary>
Friend Class CheckData
    ''' <summary>
    ''' One flag per option number, indexed directly by the intOptionNumber passed to each Check
    ''' function. It stays Nothing until ResetItemsChanged runs, so any Check call before that
    ''' throws.
    ''' </summary>
    Private Shared blnItemsChanged() As Boolean

    Public Shared Sub ResetItemsChanged(ByVal intNumberOfItems As Integer)
        ' ReDim with an upper bound gives intNumberOfItems + 1 slots, all False; for example, 10
        ' gives indices 0 to 10. A new array replaces the old one, so earlier flags are discarded.
        ReDim blnItemsChanged(intNumberOfItems)
    End Sub

    Public Shared ReadOnly Property OptionsChanged() As Boolean()
        Get
            ' Arrays are reference types, so the caller gets the live shared array. A later
            ' ResetItemsChanged swaps in a new array rather than clearing the one the caller
            ' already holds.
            Return CheckData.blnItemsChanged
        End Get
    End Property

    ''' <summary>
    ''' Each Check function returns its first argument unchanged, so a caller can assign the result
    ''' straight to its setting while the comparison records whether that option changed. A flag
    ''' once set stays True until the next reset.
    ''' </summary>
    Public Shared Function CheckBoolean(ByVal blnValue As Boolean, ByVal blnOption As Boolean, ByVal intOptionNumber As Integer) As Boolean
        If blnValue <> blnOption Then
            blnItemsChanged(intOptionNumber) = True
        End If
        Return blnValue
    End Function
    Public Shared Function CheckByte(ByVal ByteValue As Byte, ByVal ByteOption As Byte, _
                                    ByVal intOptionNumber As Integer) As Byte
        If ByteValue <> ByteOption Then
            blnItemsChanged(intOptionNumber) = True
        End If
        Return ByteValue
    End Function
    Public Shared Function CheckInteger(ByVal intValue As Integer, ByVal IntOption As Integer, _
                                        ByVal intOptionNumber As Integer) As Integer
        If intValue <> IntOption Then
            blnItemsChanged(intOptionNumber) = True
        End If
        Return intValue
    End Function
    Public Shared Function CheckString(ByVal strValue As String, ByVal StrOption As String, _
                                        ByVal intOptionNumber As Integer) As String
        ' VB string comparison treats Nothing and an empty string as equal, so changing between
        ' them does not mark the option.
        If strValue <> StrOption Then
            blnItemsChanged(intOptionNumber) = True
        End If
        Return strValue
    End Function

    ''' <summary>
    ''' intLength counts nibbles (characters) from byte intStart, not bytes. Nibbles 0-9 become
    ''' digits, 10 becomes '-', 11 '*' and 12 '#'; 13 and 14 add nothing, and 15 ends decoding. For
    ''' example, bytes &amp;H12 &amp;H3F with intLength 4 give "123".
    ''' </summary>
    Public Shared Function CheckBCDPhone(ByVal ByteValue() As Byte, ByVal StrOption As String, _
                                ByVal intStart As Integer, ByVal intLength As Integer, _
                                ByVal intOptionNumber As Integer) As String
        Dim strValue As String
        strValue = ""
        Dim NibbleTaker As Integer
        Dim NibbleGetter As Byte
        Dim intByteCount As Integer
        Dim FinalLoop As Integer
        ' Assigning the Double quotient to an Integer rounds half to even, so an odd intLength of
        ' 5 reads 2 bytes and 7 reads 4.
        FinalLoop = intLength / 2
        For intByteCount = 0 To FinalLoop - 1
            ' The mask starts at &HF0 for the high nibble. Subtracting 225 turns it into &H0F for
            ' the low nibble, and a second subtraction drops it below 15, which ends the Do loop
            ' after two passes.
            NibbleTaker = 240
            Do
                NibbleGetter = ByteValue(intStart + intByteCount) And NibbleTaker
                If NibbleGetter > 15 Then
                    ' The high nibble is shifted down by dividing by 16, which is exact (for
                    ' example, &H30 / 16 = 3). A high nibble of 0 skips this and stays 0.
                    NibbleGetter = NibbleGetter / 16
                End If
                If NibbleGetter < 10 Then
                    strValue = strValue & NibbleGetter
                ElseIf NibbleGetter = 10 Then
                    strValue = strValue & "-"
                ElseIf NibbleGetter = 11 Then
                    strValue = strValue & "*"
                ElseIf NibbleGetter = 12 Then
                    strValue = strValue & "#"
                ElseIf NibbleGetter = 15 Then
                    ' A nibble of 15 is the terminator. Setting the mask to 15 makes the
                    ' subtraction below push it under 15, leaving the Do loop at once. Pushing the
                    ' counter to FinalLoop makes Next step past the end, so nothing after it is
                    ' read, including a following low nibble.
                    NibbleTaker = 15
                    intByteCount = FinalLoop
                End If
                NibbleTaker = NibbleTaker - 225
            Loop Until NibbleTaker < 15
        Next intByteCount
        ' The whole decoded string is compared, so a difference anywhere in the number marks the
        ' option.
        If strValue <> StrOption Then
            blnItemsChanged(intOptionNumber) = True
        End If
        Return strValue
    End Function
    ''' <summary>
    ''' Same two-nibbles-per-byte walk as CheckBCDPhone, but every nibble value 0-15 yields a
    ''' character (A-F uppercase) and there is no terminator. All CInt(intLength / 2) bytes are
    ''' read; for example, bytes &amp;H0A &amp;H5C give "0A5C".
    ''' </summary>
    Public Shared Function CheckClientCode(ByVal ByteValue() As Byte, ByVal StrOption As String, _
                                ByVal intStart As Integer, ByVal intLength As Byte, _
                                ByVal intOptionNumber As Integer) As String
        Dim strValue As String
        strValue = ""
        Dim NibbleTaker As Integer
        Dim NibbleGetter As Integer
        Dim intByteCount As Integer
        ' CInt also rounds half to even, so an odd intLength reads the same byte count as in
        ' CheckBCDPhone.
        For intByteCount = 0 To CInt(intLength / 2) - 1
            NibbleTaker = 240
            Do
                NibbleGetter = ByteValue(intStart + intByteCount) And NibbleTaker
                If NibbleGetter > 15 Then
                    NibbleGetter = NibbleGetter / 16
                End If
                If NibbleGetter < 10 Then
                    strValue = strValue & NibbleGetter
                ElseIf NibbleGetter = 10 Then
                    strValue = strValue & "A"
                ElseIf NibbleGetter = 11 Then
                    strValue = strValue & "B"
                ElseIf NibbleGetter = 12 Then
                    strValue = strValue & "C"
                ElseIf NibbleGetter = 13 Then
                    strValue = strValue & "D"
                ElseIf NibbleGetter = 14 Then
                    strValue = strValue & "E"
                ElseIf NibbleGetter = 15 Then
                    strValue = strValue & "F"
                End If
                NibbleTaker = NibbleTaker - 225
            Loop Until NibbleTaker < 15
        Next intByteCount
        If strValue <> StrOption Then
            blnItemsChanged(intOptionNumber) = True
        End If
        Return strValue
    End Function
    ''' <summary>
    ''' Identical to CheckClientCode except that letters are lowercase. Under the default binary
    ''' string comparison, the result matches StrOption only if StrOption uses lowercase letters
    ''' too.
    ''' </summary>
    Public Shared Function FncCheckBCDHex(ByVal ByteValue() As Byte, ByVal StrOption As String, _
                                ByVal intStart As Integer, ByVal intLength As Integer, _
                                ByVal intOptionNumber As Integer) As String
        Dim strValue As String
        strValue = ""
        Dim NibbleTaker As Integer
        Dim NibbleGetter As Integer
        Dim intByteCount As Integer
        For intByteCount = 0 To (intLength / 2) - 1
            NibbleTaker = 240
            Do
                NibbleGetter = ByteValue(intStart + intByteCount) And NibbleTaker
                If NibbleGetter > 15 Then
                    NibbleGetter = NibbleGetter / 16
                End If
                If NibbleGetter < 10 Then
                    strValue = strValue & NibbleGetter
                ElseIf NibbleGetter = 10 Then
                    strValue = strValue & "a"
                ElseIf NibbleGetter = 11 Then
                    strValue = strValue & "b"
                ElseIf NibbleGetter = 12 Then
                    strValue = strValue & "c"
                ElseIf NibbleGetter = 13 Then
                    strValue = strValue & "d"
                ElseIf NibbleGetter = 14 Then
                    strValue = strValue & "e"
                ElseIf NibbleGetter = 15 Then
                    strValue = strValue & "f"
                End If
                NibbleTaker = NibbleTaker - 225
            Loop Until NibbleTaker < 15
        Next intByteCount
        If strValue <> StrOption Then
            blnItemsChanged(intOptionNumber) = True
        End If
        Return strValue
    End Function
    ''' <summary>
    ''' The entry is rounded before the range test, so with MinValue 1 and MaxValue 10, "10.4"
    ''' passes and "10.6" fails. On failure the last edit is undone and the undo buffer emptied, so
    ''' a second Undo cannot bring the bad text back; the text is then selected for retyping.
    ''' </summary>
    Public Shared Function ValidateNumber(ByVal oTextBox As TextBox, ByVal MinValue As Integer _
                 , ByVal MaxValue As Integer, ByVal ValidationText As String) As Boolean
        ValidateNumber = False
        If IsNumeric(oTextBox.Text) Then
            ' The entry is rounded, so a numeric entry with a fraction such as "12.5" is tested and
            ' stored as 12.
            If Math.Round(CDbl(oTextBox.Text)) >= MinValue And Math.Round(CDbl(oTextBox.Text)) <= MaxValue Then ValidateNumber = True
        End If
        If Not ValidateNumber Then
            MessageBox.Show(ValidationText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            With oTextBox
                If .CanUndo Then
                    .Undo()
                    .ClearUndo()
                End If
                .SelectAll()
            End With
        Else
            ' CInt cannot overflow here, because the rounded value already lies between two
            ' Integer bounds. The text is rewritten in plain integer form, so "007" becomes "7".
            oTextBox.Text = CInt(oTextBox.Text).ToString
        End If
    End Function
    ''' <summary>
    ''' Same test as the first overload, but on failure the caller-supplied original text is
    ''' restored instead of relying on Undo. This works even when the control has no undo history.
    ''' </summary>
    Public Shared Function ValidateNumber(ByVal oTextBox As TextBox, ByVal MinValue As Integer _
                 , ByVal MaxValue As Integer, ByVal ValidationText As String, _
                 ByVal strOriginalValue As String) As Boolean

        ValidateNumber = False
        If IsNumeric(oTextBox.Text) Then
            If Math.Round(CDbl(oTextBox.Text)) >= MinValue And Math.Round(CDbl(oTextBox.Text)) <= MaxValue Then ValidateNumber = True
        End If
        If Not ValidateNumber Then
            MessageBox.Show(ValidationText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            With oTextBox
                If .CanUndo Then
                    .ClearUndo()
                End If
                .Text = strOriginalValue
                .SelectAll()
            End With
        Else
            oTextBox.Text = CInt(oTextBox.Text).ToString
        End If
    End Function
    ''' <summary>
    ''' CInt converts before the range test, so the rounded value is what gets checked. On success
    ''' the value is padded with leading zeros to DisplayLength digits (7 with DisplayLength 3 shows
    ''' "007"); a value with more digits is shown in full, not cut.
    ''' </summary>
    Public Shared Function ValidateNumber(ByVal oTextBox As TextBox, ByVal MinValue As Integer _
                 , ByVal MaxValue As Integer, ByVal ValidationText As String, _
                 ByVal strOriginalValue As String, ByVal DisplayLength As Integer) As Boolean

        Dim intEnteredValue As Integer
        ValidateNumber = False
        If IsNumeric(oTextBox.Text) Then
            intEnteredValue = CInt(oTextBox.Text)
            If intEnteredValue >= MinValue And intEnteredValue <= MaxValue Then ValidateNumber = True
        End If
        If Not ValidateNumber Then
            MessageBox.Show(ValidationText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            With oTextBox
                If .CanUndo Then
                    .ClearUndo()
                End If
                .Text = strOriginalValue
                .SelectAll()
            End With
        Else
            oTextBox.Text = intEnteredValue.ToString("D" & DisplayLength.ToString)
        End If
    End Function
    ''' <summary>
    ''' Same as the string-original overload except that the restored value is an Integer turned
    ''' into text. Only the type of the last argument tells the two overloads apart.
    ''' </summary>
    Public Shared Function ValidateNumber(ByVal oTextBox As TextBox, ByVal MinValue As Integer _
             , ByVal MaxValue As Integer, ByVal ValidationText As String, _
             ByVal intOriginalValue As Integer) As Boolean

        ValidateNumber = False
        If IsNumeric(oTextBox.Text) Then
            If Math.Round(CDbl(oTextBox.Text)) >= MinValue And Math.Round(CDbl(oTextBox.Text)) <= MaxValue Then ValidateNumber = True
        End If
        If Not ValidateNumber Then
            MessageBox.Show(ValidationText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            With oTextBox
                If .CanUndo Then
                    .ClearUndo()
                End If
                .Text = intOriginalValue.ToString
                .SelectAll()
            End With
        Else
            oTextBox.Text = CInt(oTextBox.Text).ToString
        End If
    End Function
    ''' <summary>
    ''' Putting the Integer multiple before the message is what separates this overload from the
    ''' Integer-original one. After CInt rounding, the entry must also be a whole multiple of
    ''' intMultiple: with multiple 5, 23 fails and 25 passes. A multiple of 0 makes Mod throw
    ''' DivideByZeroException.
    ''' </summary>
    Public Shared Function ValidateNumber(ByVal oTextBox As TextBox, ByVal MinValue As Integer _
                 , ByVal MaxValue As Integer, ByVal intMultiple As Integer, _
                 ByVal ValidationText As String) As Boolean
        Dim intEnteredValue As Integer
        ValidateNumber = False
        If IsNumeric(oTextBox.Text) Then
            intEnteredValue = CInt(oTextBox.Text)
            If intEnteredValue >= MinValue And CInt(oTextBox.Text) <= MaxValue Then
                If intEnteredValue Mod intMultiple = 0 Then
                    ValidateNumber = True
                End If
            End If
        End If
        If Not ValidateNumber Then
            MessageBox.Show(ValidationText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            With oTextBox
                ' Here the text is selected only when an undo was possible.
                If .CanUndo Then
                    .Undo()
                    .ClearUndo()
                    .SelectAll()
                End If
            End With
        Else
            oTextBox.Text = CInt(oTextBox.Text).ToString
        End If
    End Function
    ''' <summary>
    ''' Accepts a rounded entry inside either of two inclusive ranges; ranges 1-5 and 20-30 accept 3
    ''' and 25 but refuse 10.
    ''' </summary>
    Public Shared Function ValidateNumber(ByVal oTextBox As TextBox, ByVal MinValueRange1 As Integer _
             , ByVal MaxValueRange1 As Integer, ByVal MinValueRange2 As Integer, ByVal MaxValueRange2 As Integer, _
             ByVal ValidationText As String, ByVal strOriginalValue As String) As Boolean
        ValidateNumber = False
        If IsNumeric(oTextBox.Text) Then
            If Math.Round(CDbl(oTextBox.Text)) >= MinValueRange1 And Math.Round(CDbl(oTextBox.Text)) <= MaxValueRange1 Then
                ValidateNumber = True
            ElseIf Math.Round(CDbl(oTextBox.Text)) >= MinValueRange2 And Math.Round(CDbl(oTextBox.Text)) <= MaxValueRange2 Then
                ValidateNumber = True
            End If
        End If
        If Not ValidateNumber Then
            MessageBox.Show(ValidationText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            With oTextBox
                If .CanUndo Then
                    .ClearUndo()
                End If
                .Text = strOriginalValue
                .SelectAll()
            End With
        Else
            oTextBox.Text = CInt(oTextBox.Text).ToString
        End If
    End Function
    ''' <summary>
    ''' Unlike ValidateNumber, this returns its result explicitly and leaves the text untouched on
    ''' success.
    ''' </summary>
    Public Shared Function ValidateLineBalance(ByVal oTextBox As TextBox, ByVal MinValueRange As Integer _
             , ByVal MaxValueRange As Integer, ByVal ValidationText As String, _
             ByVal strOriginalValue As String) As Boolean

        Dim value As String = oTextBox.Text
        ' A single trailing point is dropped before testing, so "12." is checked as 12 while the
        ' box keeps "12.".
        If (value.EndsWith(".")) Then
            value = value.Substring(0, (value.Length - 1))
        End If

        ValidateLineBalance = False
        If (IsNumeric(value)) Then
            ' The rounded value is tested, so an entry with a fraction passes when its rounded
            ' value is in range, and the text keeps the fraction.
            If (Math.Round(CDbl(value)) >= MinValueRange) And (Math.Round(CDbl(value)) <= MaxValueRange) Then
                ValidateLineBalance = True
            End If
        End If
        If (Not ValidateLineBalance) Then
            MessageBox.Show(ValidationText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            With oTextBox
                If (.CanUndo) Then
                    .ClearUndo()
                End If
                .Text = strOriginalValue
                .SelectAll()
            End With
        End If
        Return ValidateLineBalance
    End Function

    ''' <summary>
    ''' Requires exactly intLength characters. With hex allowed, the class admits 0-9 and B-F in
    ''' either case, but not A. On success the text is stored uppercase, so "1b2f" becomes "1B2F".
    ''' </summary>
    Public Shared Function ValidateClientAccountNumber(ByVal oTextBox As TextBox, ByVal intLength As Integer, _
     ByVal blnHexDigits As Boolean, ByVal strOriginalValue As String) As Boolean
        Dim strDigitFound As String
        Dim strValue As String
        Dim intLoop As Integer
        ValidateClientAccountNumber = True
        If blnHexDigits Then
            strDigitFound = "[0-9B-Fb-f]"
        Else
            strDigitFound = "[0-9]"
        End If
        strValue = oTextBox.Text
        intLoop = strValue.Length
        If intLoop <> intLength Then
            ValidateClientAccountNumber = False
        Else
            ' Mid is 1-based, so the scan runs from the last character down to the first and stops
            ' at the first one that does not match.
            While intLoop > 0
                If Mid(strValue, intLoop, 1) Like strDigitFound = False Then
                    ValidateClientAccountNumber = False
                    Exit While
                End If
                intLoop = intLoop - 1
            End While
        End If
        If Not ValidateClientAccountNumber Then
            If blnHexDigits Then
                MessageBox.Show("Client Account Number must be " & intLength & " digits. It may include digits 0-9 and B-F.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Client Account Number must be " & intLength & " digits. It may include digits 0-9.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            With oTextBox
                If .CanUndo Then .ClearUndo()
                .Text = strOriginalValue
                .SelectAll()
            End With
        Else
            oTextBox.Text = strValue.ToUpper
        End If
    End Function
    ''' <summary>
    ''' With VaribleLength the entry may be 1 to Length characters; otherwise it must be exactly
    ''' Length, so an empty entry fails in both modes unless Length is 0 in fixed mode. Characters
    ''' are indexed from 0 here, hence intLoop - 1.
    ''' </summary>
    Public Shared Function ValidateClientAccountNumber(ByVal oTextBox As TextBox, ByVal Length As Integer, _
     ByVal HexDigits As Boolean, ByVal VaribleLength As Boolean, ByVal OriginalValue As String) As Boolean
        Dim strDigitFound As String
        Dim strValue As String
        Dim intLoop As Integer
        ValidateClientAccountNumber = True
        If HexDigits Then
            strDigitFound = "[0-9B-Fb-f]"
        Else
            strDigitFound = "[0-9]"
        End If
        strValue = oTextBox.Text
        intLoop = strValue.Length
        If VaribleLength Then
            If intLoop < 1 Or intLoop > Length Then
                ValidateClientAccountNumber = False
            End If
        Else
            If intLoop <> Length Then
                ValidateClientAccountNumber = False
            End If
        End If
        ' Characters are scanned only when the length test passed.
        If ValidateClientAccountNumber Then
            While intLoop > 0
                If strValue(intLoop - 1) Like strDigitFound = False Then
                    ValidateClientAccountNumber = False
                    Exit While
                End If
                intLoop = intLoop - 1
            End While
        End If
        If Not ValidateClientAccountNumber Then
            ' The message is built in two parts, stating the length rule and then the allowed
            ' characters for the mode in use.
            Dim ErrorMessage As String
            If VaribleLength Then
                ErrorMessage = "Client Account Number must be from 1 to " & Length & " digits."
            Else
                ErrorMessage = "Client Account Number must be " & Length & " digits."
            End If
            If HexDigits Then
                ErrorMessage &= vbCrLf & "Each digit can be 0-9 or B-F."
            Else
                ErrorMessage &= vbCrLf & "Each digit can be 0-9."
            End If
            MessageBox.Show(ErrorMessage, "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            With oTextBox
                If .CanUndo Then
                    .ClearUndo()
                End If
                .Text = OriginalValue
                .SelectAll()
            End With
        Else
            oTextBox.Text = strValue.ToUpper
        End If
    End Function
    ''' <summary>
    ''' Only a maximum length is enforced, so an empty entry passes. The allowed characters 0-9, *,
    ''' # and - are the same set CheckBCDPhone produces from nibbles. On success the text is left as
    ''' typed.
    ''' </summary>
    Public Shared Function ValidatePhoneNumber(ByVal oTextBox As TextBox, ByVal intLength As Integer, _
                                        ByVal strOriginalValue As String) As Boolean
        Dim strValue As String
        Dim intLoop As Integer
        Dim blnOK As Boolean
        blnOK = True
        strValue = oTextBox.Text
        intLoop = strValue.Length
        If intLoop > intLength Then
            blnOK = False
        Else
            While intLoop > 0
                ' The trailing - in the class is taken literally, not as a range.
                If Mid(strValue, intLoop, 1) Like "[0-9*#-]" = False Then
                    blnOK = False
                    Exit While
                End If
                intLoop = intLoop - 1
            End While
        End If
        If Not blnOK Then
            MessageBox.Show("The Phone Number is invalid." & _
                            " It may only include digits 0-9, *, # and -." & _
                            " Maximum length is " & intLength & ".", "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            With oTextBox
                If .CanUndo Then
                    .ClearUndo()
                End If
                .Text = strOriginalValue
                .SelectAll()
            End With
        End If
        Return blnOK
    End Function
    ''' <summary>
    ''' A blank entry returns True at once without touching the control. Otherwise the entry must be
    ''' exactly intLength characters, each 0 or 1. Each failing branch shows its own message before
    ''' the shared restore below.
    ''' </summary>
    Public Shared Function ValidateBinaryRadioIDCode(ByVal oTextBox As TextBox, ByVal intLength As Integer, _
                                        ByVal strOriginalValue As String) As Boolean
        Dim strValue As String
        Dim blnOK As Boolean
        blnOK = True
        strValue = oTextBox.Text
        Dim intLoop As Integer
        intLoop = strValue.Length
        If intLoop = 0 Then
            'Radio ID Code is blank - no code. No need to check.
            Return True
        ElseIf intLoop <> intLength Then
            blnOK = False
            MessageBox.Show("Radio Code must be " & intLength & " digits" & _
                            " long or blank for no code.", "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf strValue = "0000000000000000" Then
            blnOK = False
            MessageBox.Show("Radio Code cannot be " & strValue & ".", "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            While intLoop > 0
                If strValue(intLoop - 1) Like "[01]" = False Then
                    blnOK = False
                    MessageBox.Show("Radio Code must be " & intLength & " digits" & _
                       " long or blank for no code." & vbCrLf & "It may only include digits 0 and 1.", "Error", _
                       MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit While
                End If
                intLoop = intLoop - 1
            End While
        End If
        If Not blnOK Then
            With oTextBox
                If .CanUndo Then
                    .ClearUndo()
                End If
                .Text = strOriginalValue
                .SelectAll()
            End With
        End If
        Return blnOK
    End Function
    ''' <summary>
    ''' Same flow as the binary version but with 0-9 and A-F. Under the default binary Like
    ''' comparison, lowercase a-f are refused, and the text is not uppercased on success.
    ''' </summary>
    Public Shared Function ValidateHexRadioIDCode(ByVal oTextBox As TextBox, ByVal intLength As Integer, _
                                        ByVal strOriginalValue As String) As Boolean
        Dim strValue As String
        Dim blnOK As Boolean
        blnOK = True
        strValue = oTextBox.Text
        Dim intLoop As Integer
        intLoop = strValue.Length
        If intLoop = 0 Then
            'Radio ID Code is blank - no code. No need to check.
            Return True
        ElseIf intLoop <> intLength Then
            blnOK = False
            MessageBox.Show("Radio Code must be " & intLength & " digits" & _
                            " long or blank for no code.", "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            While intLoop > 0
                If strValue(intLoop - 1) Like "[0-9A-F]" = False Then
                    blnOK = False
                    MessageBox.Show("Radio Code must be " & intLength & " digits" & _
                       " long or blank for no code." & vbCrLf & "It may only include 0 to 9 and A to F.", "Error", _
                       MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit While
                End If
                intLoop = intLoop - 1
            End While
        End If
        If Not blnOK Then
            With oTextBox
                If .CanUndo Then
                    .ClearUndo()
                End If
                .Text = strOriginalValue
                .SelectAll()
            End With
        End If
        Return blnOK
    End Function
    ''' <summary>
    ''' Returns True only when another customer already uses the number and the user closes the
    ''' dialog with Cancel. No duplicates, or any other dialog result, give False. The same
    ''' CustomerID can be listed more than once if it matches in several tables.
    ''' </summary>
    Public Shared Function CheckDuplicateClientAccountNumber(ByVal ParentForm As Form, _
                            ByVal ClientAccountNumber As String) As Boolean
        Dim Duplicates As New List(Of Integer)
        ScanTableForDuplicateAccountNumber("tblMediCall", "AccountNumber", _
                                           ClientAccountNumber, Duplicates)
        ScanTableForDuplicateAccountNumber("tblMedicalAlarmV4Phone", "ClientAccountNumber", _
                                           ClientAccountNumber, Duplicates)
        ScanTableForDuplicateAccountNumber("tblMediMinder", "ClientAccountNumber", _
                                           ClientAccountNumber, Duplicates)
        ScanTableForDuplicateAccountNumber("tblMelnoLixMedi", "PrefClientAccountNumber", _
                                           ClientAccountNumber, Duplicates)
        If Duplicates.Count > 0 Then
            ' Using disposes the dialog once its result has been read.
            Using frmDuplicate As New frmDuplicateAccountNumber
                frmDuplicate.LoadDuplicateAccountNumbers(ClientAccountNumber, Duplicates)
                frmDuplicate.ShowDialog(ParentForm)
                If frmDuplicate.DialogResult = DialogResult.Cancel Then
                    Return True
                End If
            End Using
        End If
        Return False
    End Function
    ''' <summary>
    ''' Appends to CustomerIDList every CustomerID in TableName whose ClientAccountField equals the
    ''' number. The customer held in cCustomer is skipped, so a record is not counted as its own
    ''' duplicate.
    ''' </summary>
    Private Shared Sub ScanTableForDuplicateAccountNumber(ByVal TableName As String, _
                                                          ByVal ClientAccountField As String, _
                                                          ByVal ClientAccountNumber As String, _
                                                          ByVal CustomerIDList As List(Of Integer))
        Dim dtb As New DataTable
        Dim strSQL As String
        Dim CustomerID As Integer
        ' Single quotes in the account number are doubled so the value stays inside the SQL string
        ' literal. Table and field names go in as given, so the caller passes fixed names.
        strSQL = "SELECT CustomerID from " & TableName & " WHERE " & _
                  ClientAccountField & " = '" & Replace(ClientAccountNumber, "'", "''") & "'"
        ' A False result from FillDataTable means the query failed; the user is told and nothing
        ' is added.
        If clsDatabase.FillDataTable(dtb, strSQL) Then
            Try
                If dtb.Rows.Count > 0 Then
                    For Each dtr As DataRow In dtb.Rows
                        CustomerID = CInt(dtr("CustomerID"))
                        If CustomerID <> cCustomer.CustomerID Then CustomerIDList.Add(CustomerID)
                    Next dtr
                End If
            Catch ex As Exception
                ' A row that fails to convert stops the scan, but IDs added before it stay in the
                ' list.
                MsgBox(ex.Message, MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "General Error")
            End Try
        Else
            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
End Class
