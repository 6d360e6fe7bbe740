' Settings page for four melodies (three doorbell tunes and one ring tune), each with a tempo and
' a tune string, stored in one tblMediMinder4G row for the current customer. Load sets
' blnFormLoaded before calling RefreshFormData, which does nothing until that flag is set, and
' then fills the text boxes. Key filters and the tempo range check guard input, and each accepted
' edit raises the shared blnDataChanged flag. SaveFormData writes all eight fields back in a
' single UPDATE. Play buttons preview a tune, and CheckChanges turns labels red for option entries
' 33 to 40.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.data.OleDb
Imports System.ComponentModel

Public Class pageMediMinder4GMelody

    Const PageTable As String = "tblMediMinder4G"

    ''' <summary>
    ''' Raised by ControlValidated and cleared after a load or just before an update; UpdateDatabase
    ''' raises it again on failure, so the next SaveFormData retries.
    ''' </summary>
    Dim blnDataChanged As Boolean
    ''' <summary>
    ''' Gate for RefreshFormData, so any call that comes before Load leaves the boxes untouched.
    ''' </summary>
    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' Text captured on Enter and passed to the tempo check. One field serves all eight boxes
    ''' because only the focused box uses it.
    ''' </summary>
    Dim strOriginalText As String

    Private Sub pageMediMinder4GMelody_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must come before RefreshFormData, which returns early while this flag is False.
        blnFormLoaded = True
        setProgrammingInformation()
        RefreshFormData()
        CheckChanges()
    End Sub

    Private Sub setProgrammingInformation()

        ' Legend for the tune boxes. It matches the characters TuneTextBox_KeyPress lets through:
        ' digits, * and #.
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
        ' Clearing the active control makes the focused box run Validating and Validated now, so
        ' its last edit can set blnDataChanged before the test below.
        Me.ActiveControl = Nothing

        If blnDataChanged Then
            ' Cleared before the write; UpdateDatabase sets it back if the statement fails.
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    Public Sub RefreshFormData()
        'set form data
        If blnFormLoaded Then

            Dim taData As New DataTable
            Dim strSQL As String

            'load data from database as strings and assign to form objects
            strSQL = "SELECT * from tblMediMinder4G WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString
            If clsDatabase.FillDataTable(taData, strSQL) Then
                Try
                    ' Only the first row is read. If no row comes back, Rows(0) throws, and the
                    ' Catch shows the message as a general error.
                    With taData.Rows(0)
                        ' ToString turns a DBNull column into an empty string, so a null field
                        ' leaves its box blank.
                        Me.txtMelodyDoorbell1Tempo.Text = .Item("MelodyDoorbell1Tempo").ToString
                        Me.txtMelodyDoorbell2Tempo.Text = .Item("MelodyDoorbell2Tempo").ToString
                        Me.txtMelodyDoorbell3Tempo.Text = .Item("MelodyDoorbell3Tempo").ToString
                        Me.txtMelodyRingTempo.Text = .Item("MelodyRingTempo").ToString

                        Me.txtMelodyDoorbell1Tune.Text = .Item("MelodyDoorbell1Tune").ToString
                        Me.txtMelodyDoorbell2Tune.Text = .Item("MelodyDoorbell2Tune").ToString
                        Me.txtMelodyDoorbell3Tune.Text = .Item("MelodyDoorbell3Tune").ToString
                        Me.txtMelodyRingTune.Text = .Item("MelodyRingTune").ToString
                    End With
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Setting Text does not raise Validated, so a freshly loaded page counts as unchanged.
            blnDataChanged = False

        End If

    End Sub

    Private Sub UpdateDatabase()
        'update database with values from Text Boxes
        Dim strUpdate As String

        ' Tempos go in unquoted as numbers. Tunes are quoted with apostrophes doubled, so a pasted
        ' tune 1'2 becomes '1''2'.
        strUpdate = "UPDATE tblMediMinder4G" & _
                   " SET MelodyDoorbell1Tempo = " & Me.txtMelodyDoorbell1Tempo.Text & _
                    ", MelodyDoorbell2Tempo = " & Me.txtMelodyDoorbell2Tempo.Text & _
                    ", MelodyDoorbell3Tempo = " & Me.txtMelodyDoorbell3Tempo.Text & _
                    ", MelodyRingTempo = " & Me.txtMelodyRingTempo.Text & _
                    ", MelodyDoorbell1Tune = '" & Me.txtMelodyDoorbell1Tune.Text.Replace("'", "''") & "'" & _
                    ", MelodyDoorbell2Tune = '" & Me.txtMelodyDoorbell2Tune.Text.Replace("'", "''") & "'" & _
                    ", MelodyDoorbell3Tune = '" & Me.txtMelodyDoorbell3Tune.Text.Replace("'", "''") & "'" & _
                    ", MelodyRingTune = '" & Me.txtMelodyRingTune.Text.Replace("'", "''") & "'" & _
                   " WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString

        If Not clsDatabase.ExecuteSQLUpdateStatement(strUpdate) Then

            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")

        End If

    End Sub

    Private Sub CheckChanges()
        ' Entries 33–36 and 37–40 map onto the same four labels, so a change to either the tempo
        ' or the tune of a melody marks its one label. Labels are only ever turned red here, never
        ' reset.
        Dim Changes() As Boolean = CheckData.OptionsChanged
        If Changes(33) = True Then lblMelodyDoorbell1.ForeColor = Color.Red
        If Changes(34) = True Then lblMelodyDoorbell2.ForeColor = Color.Red
        If Changes(35) = True Then lblMelodyDoorbell3.ForeColor = Color.Red
        If Changes(36) = True Then lblMelodyRing.ForeColor = Color.Red

        If Changes(37) = True Then lblMelodyDoorbell1.ForeColor = Color.Red
        If Changes(38) = True Then lblMelodyDoorbell2.ForeColor = Color.Red
        If Changes(39) = True Then lblMelodyDoorbell3.ForeColor = Color.Red
        If Changes(40) = True Then lblMelodyRing.ForeColor = Color.Red
    End Sub

    Private Sub EnterTextBoxToBeValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    txtMelodyDoorbell1Tempo.Enter, txtMelodyDoorbell2Tempo.Enter, txtMelodyDoorbell3Tempo.Enter, txtMelodyRingTempo.Enter, _
    txtMelodyDoorbell1Tune.Enter, txtMelodyDoorbell2Tune.Enter, txtMelodyDoorbell3Tune.Enter, txtMelodyRingTune.Enter


        ' Keeps the value held before editing, for the tempo check that runs when focus leaves.
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
     txtMelodyDoorbell1Tempo.KeyPress, txtMelodyDoorbell2Tempo.KeyPress, txtMelodyDoorbell3Tempo.KeyPress, txtMelodyRingTempo.KeyPress

        'make sure that only numbers are entered
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            ' Enter moves focus to the parent container, which triggers Validating on this box;
            ' Handled keeps the keystroke out of the text.
            CType(sender, System.Windows.Forms.TextBox).Parent.Focus()
            e.Handled = True

        ElseIf Not Char.IsDigit(e.KeyChar) Then
            ' Characters below 32, such as Backspace, still pass, so editing keys keep working
            ' while letters and symbols are dropped.
            If Asc(e.KeyChar) >= 32 Then e.Handled = True

        End If

    End Sub

    Private Sub TuneTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
     txtMelodyDoorbell1Tune.KeyPress, txtMelodyDoorbell2Tune.KeyPress, txtMelodyDoorbell3Tune.KeyPress, txtMelodyRingTune.KeyPress

        'make sure that only numbers and *# are entered
        If Not e.KeyChar Like "[0-9*#]" Then
            If Asc(e.KeyChar) >= 32 Then e.Handled = True

        End If

    End Sub

    Private Sub txtTempo_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
    txtMelodyDoorbell1Tempo.Validating, txtMelodyDoorbell2Tempo.Validating, txtMelodyDoorbell3Tempo.Validating, txtMelodyRingTempo.Validating

        ' Accepts 0 to 255, with the Enter text given as the earlier value. Cancelling keeps focus
        ' in the box, so Validated and the dirty flag are skipped.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "The Tempo can be from 0 to 255.", _
        strOriginalText) Then e.Cancel = True
    End Sub

    Private Sub ControlValidated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    txtMelodyDoorbell1Tempo.Validated, txtMelodyDoorbell2Tempo.Validated, txtMelodyDoorbell3Tempo.Validated, _
    txtMelodyDoorbell1Tune.Validated, txtMelodyDoorbell2Tune.Validated, txtMelodyDoorbell3Tune.Validated, _
    txtMelodyRingTune.Validated, txtMelodyRingTempo.Validated

        ' Runs only after Validating was not cancelled, so only accepted values mark the page
        ' dirty, even when the text did not actually change.
        blnDataChanged = True
    End Sub

    'Play Music
    Private Sub btnPlayMelody1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayMelody1.Click

        Dim objMelodyPlayer As New clsMelodyPlayer
        ' A fresh player is made for each click, and the tempo text is converted to an integer at
        ' click time.
        objMelodyPlayer.PlayMelody(txtMelodyDoorbell1Tune.Text, CInt(txtMelodyDoorbell1Tempo.Text))

    End Sub
    Private Sub btnPlayMelody2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayMelody2.Click

        Dim objMelodyPlayer As New clsMelodyPlayer
        objMelodyPlayer.PlayMelody(txtMelodyDoorbell2Tune.Text, CInt(txtMelodyDoorbell2Tempo.Text))

    End Sub
    Private Sub btnPlayMelody3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayMelody3.Click

        Dim objMelodyPlayer As New clsMelodyPlayer
        objMelodyPlayer.PlayMelody(txtMelodyDoorbell3Tune.Text, CInt(txtMelodyDoorbell3Tempo.Text))

    End Sub
    Private Sub btnPlayMelody4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlayMelody4.Click

        Dim objMelodyPlayer As New clsMelodyPlayer
        objMelodyPlayer.PlayMelody(txtMelodyRingTune.Text, CInt(txtMelodyRingTempo.Text))

    End Sub

    Private Sub btnPlayMelody1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
               btnPlayMelody1.LostFocus, btnPlayMelody2.LostFocus, btnPlayMelody3.LostFocus, btnPlayMelody4.LostFocus
        ' Leaving any play button stops whatever sound is playing through My.Computer.Audio.
        My.Computer.Audio.Stop()
    End Sub


End Class
