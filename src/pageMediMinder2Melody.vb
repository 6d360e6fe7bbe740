' Edits four melodies for the current customer (three doorbell melodies and one ring melody), each
' stored as a tune string and a tempo in one row of tblMediMinder2. Load sets the loaded flag,
' fills the key legend, reads the row into the text boxes and turns labels red for changed
' options. Key filters limit what can be typed. Enter records the text a box had, Validating
' range-checks tempos, and Validated sets the dirty flag that SaveFormData reads before writing
' all eight columns in one UPDATE. Play buttons pass a tune and tempo to a new melody player, and
' leaving any play button stops the audio.
Imports System.ComponentModel
Public Class pageMediMinder2Melody
    Const PageTable As String = "tblMediMinder2"

    ''' <summary>
    ''' Dirty flag, set by any Validated event or a failed update and cleared after a refresh or
    ''' before an update attempt; SaveFormData writes only while it is True.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' Guards the public RefreshFormData so calls made before Load do nothing.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' Text the focused box held when it was entered, handed to ValidateNumber by the tempo
    ''' Validating handler.
    ''' </summary>
    Private strOriginalText As String

    Private Sub pageMediMinder2Melody_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must be set before RefreshFormData runs, because RefreshFormData exits at once while
        ' this is False.
        blnFormLoaded = True
        setProgrammingInformation()
        Call RefreshFormData()
        CheckChanges()
    End Sub

    ''' <summary>
    ''' Fills the legend with the meaning of each character the tune boxes accept; the characters
    ''' listed match the 0-9, * and # filter in TuneTextBox_KeyPress.
    ''' </summary>
    Private Sub setProgrammingInformation()
        lblTuneProgramming.Text = vbCrLf & _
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
    End Sub

    Public Sub SaveFormData()
        ' *** Make sure updates happen ***
        Me.ActiveControl = Nothing

        If blnDataChanged Then
            ' Cleared before the update; UpdateDatabase sets it back to True if the statement
            ' fails, so a later save tries again.
            blnDataChanged = False ' Changing the form data
            Call UpdateDatabase()
        End If

    End Sub

    Public Sub RefreshFormData()

        If blnFormLoaded = False Then
            Exit Sub
        End If

        Dim dtData As New DataTable
        Dim strSelect As String = "SELECT * from tblMediMinder2 " & _
                       "WHERE CustomerID = " & cCustomer.CustomerID.ToString
        If clsDatabase.FillDataTable(dtData, strSelect) Then
            Try
                ' Only the first row is used. An empty result makes Rows(0) throw, which the Catch
                ' reports in a message box, leaving the boxes with their earlier text.
                Dim drwData As DataRow = dtData.Rows(0)
                ' ToString turns a database null into an empty string, so a missing value shows as
                ' a blank box.
                txtMelodyDoorbell1Tempo.Text = drwData("MelodyDoorbell1Tempo").ToString
                txtMelodyDoorbell2Tempo.Text = drwData("MelodyDoorbell2Tempo").ToString
                txtMelodyDoorbell3Tempo.Text = drwData("MelodyDoorbell3Tempo").ToString
                txtMelodyRingTempo.Text = drwData("MelodyRingTempo").ToString

                txtMelodyDoorbell1Tune.Text = drwData("MelodyDoorbell1Tune").ToString
                txtMelodyDoorbell2Tune.Text = drwData("MelodyDoorbell2Tune").ToString
                txtMelodyDoorbell3Tune.Text = drwData("MelodyDoorbell3Tune").ToString
                txtMelodyRingTune.Text = drwData("MelodyRingTune").ToString

                drwData = Nothing

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            End Try
        Else
            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Setting text in code does not raise Validated, so the loaded values are marked clean
        ' here, even when loading failed.
        blnDataChanged = False ' Changing the form data

    End Sub

    ''' <summary>
    ''' Builds one UPDATE for the current customer's row. Tempos go through SqlNumber unquoted, and
    ''' tunes go through SqlText inside single quotes.
    ''' </summary>
    Private Sub UpdateDatabase()
        ' Save form data back to the database

        Dim strSQL As String

        ' *** Update Values ***
        strSQL = "UPDATE tblMediMinder2 SET " & _
        "MelodyDoorbell1Tempo" & " = " & SqlNumber(Me.txtMelodyDoorbell1Tempo.Text) & ", " & _
        "MelodyDoorbell2Tempo" & " = " & SqlNumber(Me.txtMelodyDoorbell2Tempo.Text) & ", " & _
        "MelodyDoorbell3Tempo" & " = " & SqlNumber(Me.txtMelodyDoorbell3Tempo.Text) & ", " & _
        "MelodyRingTempo" & " = " & SqlNumber(Me.txtMelodyRingTempo.Text) & ", " & _
        "MelodyDoorbell1Tune" & " = '" & SqlText(Me.txtMelodyDoorbell1Tune.Text) & "', " & _
        "MelodyDoorbell2Tune" & " = '" & SqlText(Me.txtMelodyDoorbell2Tune.Text) & "', " & _
        "MelodyDoorbell3Tune" & " = '" & SqlText(Me.txtMelodyDoorbell3Tune.Text) & "', " & _
        "MelodyRingTune" & " = '" & SqlText(Me.txtMelodyRingTune.Text) & "' " & _
        "WHERE CustomerID = " & cCustomer.CustomerID.ToString

        ' On failure the dirty flag is restored, so the edits are written again on the next
        ' SaveFormData.
        If clsDatabase.ExecuteSQLUpdateStatement(strSQL) = False Then
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
            blnDataChanged = True
        End If

    End Sub

    Private Function SqlText(ByVal strValue As String) As String
        ' Doubles single quotes so the text stays a literal
        Return Replace(strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Val reads leading numeric characters and stops at the first other one, so "120" gives 120,
    ''' "12a" gives 12 and "" gives 0. Invariant culture keeps any decimal point as a dot in the
    ''' SQL.
    ''' </summary>
    Private Function SqlNumber(ByVal strValue As String) As String
        ' Writes the text as a plain number
        Return Val(strValue).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub CheckChanges()
        ' Each True entry turns one label red. Indexes 37-40 and 41-44 both map, in order, to
        ' doorbell 1, doorbell 2, doorbell 3 and ring, so either flag of a pair marks the same
        ' label; nothing here turns a label back.
        Dim blnChanged() As Boolean = CheckData.OptionsChanged

        If blnChanged(37) = True Then lblMelodyDoorbell1.ForeColor = Color.Red
        If blnChanged(38) = True Then lblMelodyDoorbell2.ForeColor = Color.Red
        If blnChanged(39) = True Then lblMelodyDoorbell3.ForeColor = Color.Red
        If blnChanged(40) = True Then lblMelodyRing.ForeColor = Color.Red

        If blnChanged(41) = True Then lblMelodyDoorbell1.ForeColor = Color.Red
        If blnChanged(42) = True Then lblMelodyDoorbell2.ForeColor = Color.Red
        If blnChanged(43) = True Then lblMelodyDoorbell3.ForeColor = Color.Red
        If blnChanged(44) = True Then lblMelodyRing.ForeColor = Color.Red

    End Sub

    Private Sub EnterTextBoxToBeValidated(ByVal sender As System.Object, _
                                          ByVal e As EventArgs) _
            Handles txtMelodyDoorbell3Tune.Enter, _
                    txtMelodyDoorbell3Tempo.Enter, _
                    txtMelodyDoorbell2Tune.Enter, _
                    txtMelodyDoorbell2Tempo.Enter, _
                    txtMelodyDoorbell1Tune.Enter, _
                    txtMelodyDoorbell1Tempo.Enter, _
                    txtMelodyRingTempo.Enter

        ' Kept so the tempo range check can be given the value the box had before this edit.
        strOriginalText = DirectCast(sender, TextBox).Text

    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, _
                                        ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                    Handles txtMelodyDoorbell3Tempo.KeyPress, _
                                            txtMelodyDoorbell2Tempo.KeyPress, _
                                            txtMelodyDoorbell1Tempo.KeyPress, _
                                            txtMelodyRingTempo.KeyPress
        ' Allows only numbers to be entered

        If e.KeyChar = ChrW(Keys.Return) Then
            ' Return moves focus to the container, which makes the tempo box validate; Handled
            ' keeps the key from being inserted.
            With DirectCast(sender, TextBox)
                .Parent.Focus()
                e.Handled = True
                Exit Sub
            End With
        End If

        ' Backspace and other control characters sort below a space, so they still get through,
        ' while printable non-digits are dropped; text pasted into the box does not pass through
        ' KeyPress.
        If (Char.IsDigit(e.KeyChar) = False) AndAlso (e.KeyChar >= " "c) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TuneTextBox_KeyPress(ByVal sender As System.Object, _
                                        ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                    Handles txtMelodyDoorbell3Tune.KeyPress, _
                                            txtMelodyDoorbell2Tune.KeyPress, _
                                            txtMelodyDoorbell1Tune.KeyPress, _
                                            txtMelodyRingTune.KeyPress
        ' Allows only numbers, * and # to be entered

        If (e.KeyChar Like "[0-9*#]" = False) AndAlso (e.KeyChar >= " "c) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtTempo_Validating(ByVal sender As Object, _
                                    ByVal e As CancelEventArgs) _
                                Handles txtMelodyDoorbell3Tempo.Validating, _
                                        txtMelodyDoorbell2Tempo.Validating, _
                                        txtMelodyDoorbell1Tempo.Validating, _
                                        txtMelodyRingTempo.Validating

        ' Cancelling keeps focus in the box until ValidateNumber accepts the text for the 0 to 255
        ' range.
        If ValidateNumber(DirectCast(sender, TextBox), 0, 255, _
                        "The Tempo can be from 0 to 255.", strOriginalText) = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub ControlValidated(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) _
                               Handles txtMelodyDoorbell3Tempo.Validated, _
                                       txtMelodyDoorbell3Tune.Validated, _
                                       txtMelodyDoorbell2Tempo.Validated, _
                                       txtMelodyDoorbell2Tune.Validated, _
                                       txtMelodyDoorbell1Tempo.Validated, _
                                       txtMelodyDoorbell1Tune.Validated, _
                                       txtMelodyRingTune.Validated, _
                                       txtMelodyRingTempo.Validated
        ' Validated follows only a Validating that was not cancelled, so any tempo marked dirty
        ' here has already passed the range check.
        blnDataChanged = True ' The Form data has changed and needs to be saved
    End Sub

    Private Sub btnPlayMelody1_Click(sender As Object, e As EventArgs) Handles btnPlayMelody1.Click
        ' A new player is created for each click.
        Dim melodyPlayer As clsMelodyPlayer = New clsMelodyPlayer
        ' The tempo text is converted with CInt, and the tune text is passed exactly as typed.
        melodyPlayer.PlayMelody(txtMelodyDoorbell1Tune.Text, CInt(txtMelodyDoorbell1Tempo.Text))
    End Sub

    Private Sub btnPlayMelody2_Click(sender As Object, e As EventArgs) Handles btnPlayMelody2.Click
        Dim melodyPlayer As clsMelodyPlayer = New clsMelodyPlayer
        melodyPlayer.PlayMelody(txtMelodyDoorbell2Tune.Text, CInt(txtMelodyDoorbell2Tempo.Text))
    End Sub

    Private Sub btnPlayMelody3_Click(sender As Object, e As EventArgs) Handles btnPlayMelody3.Click
        Dim melodyPlayer As clsMelodyPlayer = New clsMelodyPlayer
        melodyPlayer.PlayMelody(txtMelodyDoorbell3Tune.Text, CInt(txtMelodyDoorbell3Tempo.Text))
    End Sub

    Private Sub btnPlayMelody4_Click(sender As Object, e As EventArgs) Handles btnPlayMelody4.Click
        Dim melodyPlayer As clsMelodyPlayer = New clsMelodyPlayer
        melodyPlayer.PlayMelody(txtMelodyRingTune.Text, CInt(txtMelodyRingTempo.Text))
    End Sub

    Private Sub btnPlayMelody1_LostFocus(sender As Object, e As EventArgs) Handles btnPlayMelody1.LostFocus, btnPlayMelody2.LostFocus, btnPlayMelody3.LostFocus, btnPlayMelody4.LostFocus
        ' Moving focus off any of the four play buttons stops whatever My.Computer.Audio is
        ' playing.
        My.Computer.Audio.Stop()
    End Sub


End Class
