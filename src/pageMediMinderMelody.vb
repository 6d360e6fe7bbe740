' Edits the tempo and tune of three doorbell melodies and one ring melody for the current
' customer's row in tblMediMinder. Load marks the form as loaded, fills the note legend, reads the
' row into the text boxes and turns labels red where CheckData reports changed options. Key
' filters limit what can be typed, and tempo boxes are range-checked on Validating. Each Validated
' event sets blnDataChanged, which SaveFormData checks before writing the row back. Play buttons
' preview a melody, and leaving a play button stops audio.
Imports System.ComponentModel

Public Class pageMediMinderMelody

    Private Const PageTable As String = "tblMediMinder"

    ''' <summary>
    ''' Set by every Validated handler and by a failed update; cleared after a load and before each
    ''' save attempt.
    ''' </summary>
    Dim blnDataChanged As Boolean
    ''' <summary>
    ''' RefreshFormData does nothing until Load has set this, so a call made before Load does not
    ''' touch the controls.
    ''' </summary>
    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' Text a box held when it gained focus, handed to ValidateNumber along with the box being
    ''' checked.
    ''' </summary>
    Private strOriginalText As String

    Private Sub pageMediMinderMelody_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Has to be set before RefreshFormData runs, because that method exits early while this is
        ' False.
        blnFormLoaded = True

        setProgrammingInformation()

        RefreshFormData()

        CheckChanges()

    End Sub

    Private Sub setProgrammingInformation()
        ' Legend for the characters TuneTextBox_KeyPress accepts: digits, * and #.
        lblTuneProgramming.Text = vbCrLf & " 0 - Pause" & vbCrLf & " 1 - C4 (Middle C)" & vbCrLf & " 2 - D4" & vbCrLf & " 3 - E4" & vbCrLf & " 4 - F4" & vbCrLf & " 5 - G4" & vbCrLf & " 6 - A5" & vbCrLf & " 7 - B5" & vbCrLf & " 8 - Halves the duration of the previous note." & vbCrLf & " 9 - Doubles the duration of the previous note." & vbCrLf & " * - The note is scaled up by an octave." & vbCrLf & " # - Sharp" & vbCrLf
    End Sub

    Public Sub SaveFormData()

        ' Clearing the active control takes focus off the box being edited and runs its validation
        ' events, so a pending edit can set blnDataChanged before the check below.
        Me.ActiveControl = Nothing

        If blnDataChanged Then
            ' Cleared before the write; UpdateDatabase sets it again on failure, so the next save
            ' tries again.
            blnDataChanged = False
            UpdateDatabase()
        End If

    End Sub

    Public Sub RefreshFormData()

        If Not blnFormLoaded Then Exit Sub

        Dim data As New DataTable
        Dim sSQL As String

        ' Only the first returned row is read. If no row comes back, Rows(0) throws and the Catch
        ' shows the message.
        sSQL = "SELECT * from tblMediMinder WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        If clsDatabase.FillDataTable(data, sSQL) Then

            Try

                With data.Rows(0)

                    txtMelodyDoorbell1Tempo.Text = .Item("MelodyDoorbell1Tempo").ToString
                    txtMelodyDoorbell2Tempo.Text = .Item("MelodyDoorbell2Tempo").ToString
                    txtMelodyDoorbell3Tempo.Text = .Item("MelodyDoorbell3Tempo").ToString
                    txtMelodyRingTempo.Text = .Item("MelodyRingTempo").ToString

                    txtMelodyDoorbell1Tune.Text = .Item("MelodyDoorbell1Tune").ToString
                    txtMelodyDoorbell2Tune.Text = .Item("MelodyDoorbell2Tune").ToString
                    txtMelodyDoorbell3Tune.Text = .Item("MelodyDoorbell3Tune").ToString
                    txtMelodyRingTune.Text = .Item("MelodyRingTune").ToString

                End With

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
            End Try
        Else
            MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Loaded values count as unchanged, whether or not the read worked.
        blnDataChanged = False

    End Sub

    Private Sub UpdateDatabase()

        ' Tempos go through Val and then CInt, so text with no leading number becomes 0, and "12a"
        ' becomes 12. In the tunes, each single quote is doubled so it stays inside the SQL string
        ' literal.
        If Not clsDatabase.ExecuteSQLUpdateStatement("UPDATE tblMediMinder SET MelodyDoorbell1Tempo = " & CInt(Val(txtMelodyDoorbell1Tempo.Text)) & _
                                        ", MelodyDoorbell2Tempo = " & CInt(Val(txtMelodyDoorbell2Tempo.Text)) & _
                                                ", MelodyDoorbell3Tempo = " & CInt(Val(txtMelodyDoorbell3Tempo.Text)) & _
                                                        ", MelodyRingTempo = " & CInt(Val(txtMelodyRingTempo.Text)) & _
                                        ", MelodyDoorbell1Tune = '" & txtMelodyDoorbell1Tune.Text.Replace("'", "''") & _
                                        "', MelodyDoorbell2Tune = '" & txtMelodyDoorbell2Tune.Text.Replace("'", "''") & _
                                        "', MelodyDoorbell3Tune = '" & txtMelodyDoorbell3Tune.Text.Replace("'", "''") & _
                                        "',MelodyRingTune = '" & txtMelodyRingTune.Text.Replace("'", "''") & _
                                        "' WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString) Then

            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub


    Private Sub CheckChanges()

        Dim arrMediMinder() As Boolean

        ' Indexes 28-31 and 32-35 each map onto the same four labels, so a label turns red if
        ' either flag of its pair is set. Labels are never turned back to another colour here.
        arrMediMinder = CheckData.OptionsChanged

        If arrMediMinder(28) Then lblMelodyDoorbell1.ForeColor = Color.Red
        If arrMediMinder(29) Then lblMelodyDoorbell2.ForeColor = Color.Red
        If arrMediMinder(30) Then lblMelodyDoorbell3.ForeColor = Color.Red
        If arrMediMinder(31) Then lblMelodyRing.ForeColor = Color.Red

        If arrMediMinder(32) Then lblMelodyDoorbell1.ForeColor = Color.Red
        If arrMediMinder(33) Then lblMelodyDoorbell2.ForeColor = Color.Red
        If arrMediMinder(34) Then lblMelodyDoorbell3.ForeColor = Color.Red
        If arrMediMinder(35) Then lblMelodyRing.ForeColor = Color.Red

    End Sub

    Private Sub EnterTextBoxToBeValidated(sender As Object, e As EventArgs) Handles txtMelodyDoorbell3Tune.Enter, _
        txtMelodyDoorbell3Tempo.Enter, txtMelodyDoorbell2Tune.Enter, txtMelodyDoorbell2Tempo.Enter, txtMelodyDoorbell1Tune.Enter, txtMelodyDoorbell1Tempo.Enter, txtMelodyRingTempo.Enter

        ' Saved when the box gains focus, before any typing changes it.
        strOriginalText = DirectCast(sender, TextBox).Text

    End Sub


    Private Sub NumericTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMelodyDoorbell3Tempo.KeyPress, _
    txtMelodyDoorbell2Tempo.KeyPress, txtMelodyDoorbell1Tempo.KeyPress, txtMelodyRingTempo.KeyPress

        ' Enter moves focus to the parent, which starts validation of the box, and the key itself
        ' is swallowed. Control characters below space, such as backspace, still pass, while
        ' printable non-digits are blocked.
        If e.KeyChar = ChrW(13) Then
            DirectCast(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Char.IsDigit(e.KeyChar) = False AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If

    End Sub


    Private Sub TuneTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMelodyDoorbell3Tune.KeyPress, _
    txtMelodyDoorbell2Tune.KeyPress, txtMelodyDoorbell1Tune.KeyPress, txtMelodyRingTune.KeyPress

        ' The Like pattern allows one digit, * or #. Control characters below space pass, so
        ' editing keys keep working.
        If Not (e.KeyChar Like "[0-9*#]") AndAlso e.KeyChar >= " "c Then e.Handled = True

    End Sub

    Private Sub txtTempo_Validating(sender As Object, e As CancelEventArgs) Handles txtMelodyDoorbell3Tempo.Validating, _
    txtMelodyDoorbell2Tempo.Validating, txtMelodyDoorbell1Tempo.Validating, txtMelodyRingTempo.Validating

        ' Cancelling keeps focus in the box until its value lies between 0 and 255.
        If CheckData.ValidateNumber(DirectCast(sender, TextBox), 0, 255, "The Tempo can be from 0 to 255.", strOriginalText) = False Then e.Cancel = True

    End Sub

    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles _
        txtMelodyDoorbell3Tune.Validated, txtMelodyDoorbell2Tune.Validated, txtMelodyDoorbell1Tune.Validated, _
        txtMelodyDoorbell3Tempo.Validated, txtMelodyDoorbell2Tempo.Validated, txtMelodyDoorbell1Tempo.Validated, txtMelodyRingTune.Validated, txtMelodyRingTempo.Validated

        ' Any validated edit marks the page dirty, even if the text is the same as before.
        blnDataChanged = True
    End Sub

    Private Sub btnPlayMelody1_Click(sender As Object, e As EventArgs) Handles btnPlayMelody1.Click

        Dim clTones As New clsMelodyPlayer
        ' A new player is made for each click, and it gets the tune text and the tempo as they
        ' stand in the boxes.
        clTones.PlayMelody(txtMelodyDoorbell1Tune.Text, CInt(txtMelodyDoorbell1Tempo.Text))

    End Sub

    Private Sub btnPlayMelody2_Click(sender As Object, e As EventArgs) Handles btnPlayMelody2.Click

        Dim clTones As New clsMelodyPlayer
        clTones.PlayMelody(txtMelodyDoorbell2Tune.Text, CInt(txtMelodyDoorbell2Tempo.Text))

    End Sub

    Private Sub btnPlayMelody3_Click(sender As Object, e As EventArgs) Handles btnPlayMelody3.Click

        Dim clTones As New clsMelodyPlayer
        clTones.PlayMelody(txtMelodyDoorbell3Tune.Text, CInt(txtMelodyDoorbell3Tempo.Text))

    End Sub

    Private Sub btnPlayMelody4_Click(sender As Object, e As EventArgs) Handles btnPlayMelody4.Click

        Dim clTones As New clsMelodyPlayer
        clTones.PlayMelody(txtMelodyRingTune.Text, CInt(txtMelodyRingTempo.Text))

    End Sub

    Private Sub btnPlayMelody1_LostFocus(sender As Object, e As EventArgs) Handles btnPlayMelody1.LostFocus, _
             btnPlayMelody2.LostFocus, btnPlayMelody3.LostFocus, btnPlayMelody4.LostFocus
        ' Stops whatever My.Computer.Audio is playing when focus leaves any of the four play
        ' buttons.
        My.Computer.Audio.Stop()
    End Sub
End Class
