' Lets the user edit four melodies for the current customer in tblMedicalAlarmV4: three doorbell
' tunes and a ring tune, each with a tempo. On load it shows a key to the tune characters, fills
' the text boxes from the customer's row, and colours labels red for options that
' CheckData.OptionsChanged flags. Key filters and validation handlers limit what can be typed and
' mark the page dirty. SaveFormData writes the fields back only while that flag is set. The play
' buttons pass a tune and its tempo to clsMelodyPlayer.
Option Explicit On
Imports System.ComponentModel

Public Class pageMedicalAlarmV4Melody
    ''' <summary>
    ''' Dirty flag, set by the Validated event of any of the eight boxes. It is cleared after each
    ''' refresh and before each save attempt, and set again by UpdateDatabase when the update fails.
    ''' </summary>
    Dim blnDataChanged As Boolean
    ''' <summary>
    ''' Lets RefreshFormData do nothing until Load has run.
    ''' </summary>
    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' Holds a box's text as it was when the box was entered, so txtTempo_Validating can pass it to
    ''' CheckData.ValidateNumber.
    ''' </summary>
    Dim strOriginalText As String

#Region "Page Methods"
    ''' <summary>
    ''' The loaded flag must be set before RefreshFormData, or that method returns at once.
    ''' Highlighting runs last, after the boxes are filled.
    ''' </summary>
    Private Sub pageMedicalAlarmV4Melody_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        blnFormLoaded = True
        Call setProgrammingInformation()
        Call RefreshFormData()
        Call CheckChanges()
    End Sub
    ''' <summary>
    ''' The characters described here are the same set that TuneTextBox_KeyPress lets through:
    ''' digits, * and #.
    ''' </summary>
    Private Sub setProgrammingInformation()
        Dim strProgrammingInformation As String = vbCrLf & _
            " 0 - Pause" & vbCrLf & _
            " 1 - C4 (Middle C)" & vbCrLf & _
            " 2 - D4" & vbCrLf & _
            " 3 - E4" & vbCrLf & _
            " 4 - F4" & vbCrLf & _
            " 5 - G4" & vbCrLf & _
            " 6 - A5" & vbCrLf & _
            " 7 - B5" & vbCrLf & _
            " 8 - Halves the duration of the previous note." & vbCrLf & _
            " 9 - Doubles the duration of the previous note." & vbCrLf & _
            " * - The note is scaled up by an octave." & vbCrLf & _
            " # - Sharp" & vbCrLf
        lblTuneProgramming.Text = strProgrammingInformation
        Exit Sub
    End Sub

#End Region

#Region " Reading and Writing of Data                     "
    Public Sub SaveFormData()
        ' Clearing the active control moves focus off the box being edited. Its Validating and
        ' Validated handlers then run, so a pending edit sets blnDataChanged before the flag is
        ' tested below.
        Me.ActiveControl = Nothing
        'SAVE DATA FROM FORM CONTROLS TO THE DATASET
        If blnDataChanged = True Then
            blnDataChanged = False
            Call UpdateDatabase()
        End If
        ' UpdateDatabase sets the flag again when the update does not succeed, so a later save retries it.

    End Sub

    Public Sub RefreshFormData()
        If Not blnFormLoaded Then Exit Sub

        Dim dt As New DataTable
        ' Selects the row for the current customer; only the first returned row is used.
        Dim SQLQuery As String = "SELECT * from tblMedicalAlarmV4 WHERE CustomerID = " + cCustomer.CustomerID.ToString
        ' FillDataTable reports success as a Boolean, and the row is read only when it is True.
        Dim blnLoadOK As Boolean = clsDatabase.FillDataTable(dt, SQLQuery)

        If blnLoadOK Then
            Dim dr As DataRow
            ' If the customer has no row, Rows(0) throws, the exception message is shown, and the
            ' boxes keep their previous text.
            Try
                'POPULATE FORM CONTROLS WITH DATA DATATABLES
                '-----------------------------------------
                dr = dt.Rows(0)
                'Tempo values are between 0 and 255

                Me.txtMelodyDoorbell1Tempo.Text = dr.Item("MelodyDoorbell1Tempo").ToString
                ' A NULL column comes back as DBNull, whose ToString is an empty string, so the
                ' box appears blank.
                Me.txtMelodyDoorbell2Tempo.Text = dr.Item("MelodyDoorbell2Tempo").ToString
                Me.txtMelodyDoorbell3Tempo.Text = dr.Item("MelodyDoorbell3Tempo").ToString
                Me.txtMelodyRingTempo.Text = dr.Item("MelodyRingTempo").ToString
                Me.txtMelodyDoorbell1Tune.Text = dr.Item("MelodyDoorbell1Tune").ToString
                Me.txtMelodyDoorbell2Tune.Text = dr.Item("MelodyDoorbell2Tune").ToString
                Me.txtMelodyDoorbell3Tune.Text = dr.Item("MelodyDoorbell3Tune").ToString
                Me.txtMelodyRingTune.Text = dr.Item("MelodyRingTune").ToString
                dr = Nothing

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            End Try
        Else
            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' The flag is cleared even when loading failed, so loaded or leftover values are not saved
        ' unless the user edits them.
        blnDataChanged = False

    End Sub

    Private Sub UpdateDatabase()
        'Tempo values must be whole numbers before they go into the statement
        Dim intTempo As Integer
        ' Only whole-number syntax is checked here; the 0 to 255 range is enforced by
        ' txtTempo_Validating. An empty tempo box fails the parse, so no SQL is sent and the dirty
        ' flag is restored.
        For Each txtTempo As TextBox In New TextBox() {Me.txtMelodyDoorbell1Tempo, Me.txtMelodyDoorbell2Tempo, Me.txtMelodyDoorbell3Tempo, Me.txtMelodyRingTempo}
            If Not Integer.TryParse(txtTempo.Text, intTempo) Then
                MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
                blnDataChanged = True
                Exit Sub
            End If
        Next

        ' Tempos go in unquoted because they have just parsed as integers. Tune text is quoted
        ' with any single quote doubled. For example, tune 135*1 is written as '135*1'.
        Dim sqlString As String = _
               "UPDATE tblMedicalAlarmV4 " & _
               "SET MelodyDoorbell1Tempo = " & Me.txtMelodyDoorbell1Tempo.Text & ", " & _
               "MelodyDoorbell2Tempo = " & Me.txtMelodyDoorbell2Tempo.Text & ", " & _
               "MelodyDoorbell3Tempo = " & Me.txtMelodyDoorbell3Tempo.Text & ", " & _
               "MelodyRingTempo = " & Me.txtMelodyRingTempo.Text & ", " & _
               "MelodyDoorbell1Tune = '" & Replace(Me.txtMelodyDoorbell1Tune.Text, "'", "''") & "', " & _
               "MelodyDoorbell2Tune = '" & Replace(Me.txtMelodyDoorbell2Tune.Text, "'", "''") & "', " & _
               "MelodyDoorbell3Tune = '" & Replace(Me.txtMelodyDoorbell3Tune.Text, "'", "''") & "'," & _
               "MelodyRingTune = '" & Replace(Me.txtMelodyRingTune.Text, "'", "''") & "' " & _
               "WHERE CustomerID = " + cCustomer.CustomerID.ToString
        ' When the statement reports failure, the flag is set again so a later SaveFormData
        ' retries the whole update.
        Dim blnOK As Boolean = clsDatabase.ExecuteSQLUpdateStatement(sqlString)
        If blnOK = False Then
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
            blnDataChanged = True
        End If
    End Sub

#End Region

#Region   " Apply Highlighting to fields if they have changed "
    Private Sub CheckChanges()
        ' Entries 62 to 65 and 66 to 69 map pairwise onto the same four labels, so either flag of
        ' a pair turns that label red. This method only sets red and never resets a label.
        Dim boolChanged() As Boolean = CheckData.OptionsChanged

        'RADIO - DOORBELL 1
        If boolChanged(62) Then
            Me.lblMelodyDoorbell1.ForeColor = Color.Red
        End If
        'RADIO - DOORBELL 2
        If boolChanged(63) Then
            Me.lblMelodyDoorbell2.ForeColor = Color.Red
        End If
        'RADIO - DOORBELL 3
        If boolChanged(64) Then
            Me.lblMelodyDoorbell3.ForeColor = Color.Red
        End If
        'RADIO - RING
        If boolChanged(65) Then
            Me.lblMelodyRing.ForeColor = Color.Red
        End If

        If boolChanged(66) Then
            Me.lblMelodyDoorbell1.ForeColor = Color.Red
        End If
        If boolChanged(67) Then
            Me.lblMelodyDoorbell2.ForeColor = Color.Red
        End If
        If boolChanged(68) Then
            Me.lblMelodyDoorbell3.ForeColor = Color.Red
        End If
        If boolChanged(69) Then
            Me.lblMelodyRing.ForeColor = Color.Red
        End If

    End Sub
#End Region

#Region "Data Validation"
    Private Sub EnterTextBoxToBeValidated(sender As Object, e As EventArgs) _
        Handles txtMelodyDoorbell1Tempo.Enter, txtMelodyDoorbell2Tempo.Enter, txtMelodyDoorbell3Tempo.Enter, txtMelodyRingTempo.Enter, _
         txtMelodyDoorbell1Tune.Enter, txtMelodyDoorbell2Tune.Enter, txtMelodyDoorbell3Tune.Enter
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMelodyDoorbell1Tempo.KeyPress, txtMelodyDoorbell2Tempo.KeyPress, txtMelodyDoorbell3Tempo.KeyPress, txtMelodyRingTempo.KeyPress
        ' Enter moves focus to the parent container and is swallowed. Other keys below a space,
        ' such as Backspace, pass through, while printable non-digits are dropped; typing 1a2
        ' gives 12.
        If e.KeyChar = ChrW(13) Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If
    End Sub

    Private Sub TuneTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMelodyDoorbell1Tune.KeyPress, txtMelodyDoorbell2Tune.KeyPress, txtMelodyDoorbell3Tune.KeyPress, txtMelodyRingTune.KeyPress
        ' Like with this pattern accepts one character that is a digit, * or #. Control keys such
        ' as Backspace still pass through.
        If Not e.KeyChar Like "[0-9*#]" AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtTempo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMelodyDoorbell1Tempo.Validating, txtMelodyDoorbell2Tempo.Validating, txtMelodyDoorbell3Tempo.Validating, txtMelodyRingTempo.Validating
        ' Cancelling keeps focus in the box, and Validated does not fire, so an out-of-range tempo
        ' does not mark the page dirty.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "The Tempo can be from 0 to 255.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles txtMelodyDoorbell1Tempo.Validated, txtMelodyDoorbell2Tempo.Validated, txtMelodyDoorbell3Tempo.Validated, txtMelodyRingTempo.Validated, txtMelodyDoorbell1Tune.Validated, txtMelodyDoorbell2Tune.Validated, txtMelodyDoorbell3Tune.Validated, txtMelodyRingTune.Validated
        ' This fires whenever one of these boxes is left after passing validation, even if its
        ' text did not change, so just tabbing through the boxes makes the next save write to the
        ' database.
        blnDataChanged = True
    End Sub
#End Region

#Region "Button to PLay the Tunes"
    Private Sub btnPlayMelody1_Click(sender As Object, e As EventArgs) Handles btnPlayMelody1.Click
        ' Each click creates a new player, which gets the tune text and the tempo converted with
        ' CInt.
        Dim MelodyPlayer As New clsMelodyPlayer
        MelodyPlayer.PlayMelody(Me.txtMelodyDoorbell1Tune.Text, CInt(Me.txtMelodyDoorbell1Tempo.Text))
    End Sub

    Private Sub btnPlayMelody2_Click(sender As Object, e As EventArgs) Handles btnPlayMelody2.Click
        Dim MelodyPlayer As New clsMelodyPlayer
        MelodyPlayer.PlayMelody(Me.txtMelodyDoorbell2Tune.Text, CInt(Me.txtMelodyDoorbell2Tempo.Text))
    End Sub

    Private Sub btnPlayMelody3_Click(sender As Object, e As EventArgs) Handles btnPlayMelody3.Click
        Dim MelodyPlayer As New clsMelodyPlayer
        MelodyPlayer.PlayMelody(Me.txtMelodyDoorbell3Tune.Text, CInt(Me.txtMelodyDoorbell3Tempo.Text))
    End Sub

    Private Sub btnPlayMelody4_Click(sender As Object, e As EventArgs) Handles btnPlayMelody4.Click
        Dim MelodyPlayer As New clsMelodyPlayer
        MelodyPlayer.PlayMelody(Me.txtMelodyRingTune.Text, CInt(Me.txtMelodyRingTempo.Text))
    End Sub

    Private Sub btnPlayMelody1_LostFocus(sender As Object, e As EventArgs) Handles btnPlayMelody1.LostFocus, btnPlayMelody2.LostFocus, btnPlayMelody3.LostFocus, btnPlayMelody4.LostFocus
        'Stop the Melody when it loses focus
        My.Computer.Audio.Stop()
    End Sub

#End Region

End Class
