' Lets the user edit three doorbell melodies and their tempos for the current customer, read from
' one tblMediCall row and written back with an UPDATE. On load the form shows the note key, fills
' the boxes through RefreshFormData and marks changed options through CheckChanges. Key filters
' and Validating handlers limit what can be entered, and each Validated event sets the dirty flag
' that SaveFormData tests before calling UpdateDatabase. Play buttons pass a tune and its tempo to
' clsMelodyPlayer.
Option Explicit On

Public Class pageMediCallDoorBell

    Private Const PageTable As String = "tblMediCall"

    ''' <summary>
    ''' Dirty flag, set by any validated edit and cleared after a refresh or before a save;
    ''' UpdateDatabase sets it again on failure so a later SaveFormData retries.
    ''' </summary>
    Private blnDataChanged As Boolean

    ''' <summary>
    ''' RefreshFormData does nothing until Load sets this.
    ''' </summary>
    Private blnFormLoaded As Boolean

    ''' <summary>
    ''' Shared by all six boxes, so it holds the text of whichever box was entered most recently.
    ''' </summary>
    Private strOriginalText As String

    Private Sub pageMedicalAlarmV4Melody_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        CType(picRadioDoorbell.Image, Bitmap).MakeTransparent()
        ' Must be set before RefreshFormData, or the refresh is skipped.
        blnFormLoaded = True
        setProgrammingInformation()
        RefreshFormData()
        CheckChanges()
    End Sub

    Private Sub setProgrammingInformation()
        ' The characters listed here are the ones TuneTextBox_KeyPress lets through: digits, * and
        ' #.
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
        ' Validating the focused control first lets an edit still in progress raise Validated and
        ' set the flag before it is tested.
        Me.Validate()
        If blnDataChanged Then
            blnDataChanged = False
            UpdateDatabase()
        End If
    End Sub

    Public Sub RefreshFormData()
        If blnFormLoaded = True Then
            Dim ds As New DataTable
            Dim dr As DataRow
            Dim strSelect As String

            strSelect = "SELECT * from tblMediCall WHERE CustomerID = " & cCustomer.CustomerID.ToString

            ' Only row 0 is read; if the customer has no row, Rows(0) throws and the Catch shows
            ' the message.
            If clsDatabase.FillDataTable(ds, strSelect) Then
                Try
                    dr = ds.Rows(0)

                    txtTuneTempo1.Text = dr("TuneTempo1").ToString
                    txtTuneTempo2.Text = dr("TuneTempo2").ToString
                    txtTuneTempo3.Text = dr("TuneTempo3").ToString
                    txtTune1.Text = dr("Tune1").ToString
                    txtTune2.Text = dr("Tune2").ToString
                    txtTune3.Text = dr("Tune3").ToString

                    dr = Nothing
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Cleared even when loading failed, so filling the boxes never counts as a user edit.
            blnDataChanged = False
        End If
    End Sub

    Private Sub UpdateDatabase()

        Dim strUpdate As String

        ' Tempos go in unquoted as numbers, while tune text has each single quote doubled, so a#'1
        ' is written as 'a#''1'.
        strUpdate = "UPDATE " & PageTable & " SET TuneTempo1 = " & txtTuneTempo1.Text & _
                            ", TuneTempo2 = " & txtTuneTempo2.Text & _
                            ", TuneTempo3 = " & txtTuneTempo3.Text & _
                            ", Tune1 = '" & txtTune1.Text.Replace("'", "''") & "'" & _
                            ", Tune2 = '" & txtTune2.Text.Replace("'", "''") & "'" & _
                            ", Tune3 = '" & txtTune3.Text.Replace("'", "''") & "'" & _
                            " WHERE CustomerID = " & cCustomer.CustomerID.ToString

        If Not clsDatabase.ExecuteSQLUpdateStatement(strUpdate) Then
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If

    End Sub

    Private Sub CheckChanges()
        Dim blnChanged() As Boolean

        ' Entries 101 and 104 both mark the first tune label, 102 and 105 the second, 103 and 106
        ' the third; a label is never set back from red here.
        blnChanged = CheckData.OptionsChanged

        If blnChanged(101) = True Then lblMelodyDoorbell1.ForeColor = Color.Red
        If blnChanged(102) = True Then lblMelodyDoorbell2.ForeColor = Color.Red
        If blnChanged(103) = True Then lblMelodyDoorbell3.ForeColor = Color.Red
        If blnChanged(104) = True Then lblMelodyDoorbell1.ForeColor = Color.Red
        If blnChanged(105) = True Then lblMelodyDoorbell2.ForeColor = Color.Red
        If blnChanged(106) = True Then lblMelodyDoorbell3.ForeColor = Color.Red
    End Sub

    Private Sub EnterTextBoxToBeValidated(sender As Object, e As EventArgs) Handles txtTuneTempo1.Enter, txtTuneTempo2.Enter, txtTuneTempo3.Enter, _
            txtTune1.Enter, txtTune2.Enter, txtTune3.Enter

        ' Recorded on Enter so the Validating handler gets the value the box held before editing.
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    Private Sub NumericTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTuneTempo1.KeyPress, _
            txtTuneTempo2.KeyPress, txtTuneTempo3.KeyPress

        ' Only allow numbers
        If e.KeyChar = ControlChars.Cr Then
            ' Moving focus to the parent raises Validating and Validated, and marking the key
            ' handled stops the Enter key from reaching the box.
            CType(sender, TextBox).Parent.Focus() ' Force Validation
            e.Handled = True
        ElseIf Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If

    End Sub

    Private Sub TuneTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTune1.KeyPress, _
            txtTune2.KeyPress, txtTune3.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            CType(sender, TextBox).Parent.Focus() ' Force Validation
            e.Handled = True
        ElseIf Not (e.KeyChar Like "[0-9*#]") AndAlso e.KeyChar >= " "c Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtTempo_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtTuneTempo1.Validating, txtTuneTempo2.Validating, txtTuneTempo3.Validating

        ' A value outside 0 to 255 cancels validation, which keeps focus in the box and skips
        ' Validated.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "The Tempo can be from 0 to 255.", strOriginalText) Then
            e.Cancel = True
        End If

    End Sub

    Private Sub ControlValidated(sender As Object, e As EventArgs) Handles txtTuneTempo1.Validated, _
            txtTuneTempo2.Validated, txtTuneTempo3.Validated, txtTune1.Validated, txtTune2.Validated, _
            txtTune3.Validated

        ' Reached only when validation was not cancelled.
        blnDataChanged = True
    End Sub

    Private Sub btnPlayMelody1_Click(sender As Object, e As EventArgs) Handles btnPlayMelody1.Click
        Dim clsMPlayer As New clsMelodyPlayer()
        ' Each click makes a new player and plays this tune at this row's tempo.
        clsMPlayer.PlayMelody(txtTune1.Text, CInt(txtTuneTempo1.Text))
    End Sub

    Private Sub btnPlayMelody2_Click(sender As Object, e As EventArgs) Handles btnPlayMelody2.Click
        Dim clsMPlayer As New clsMelodyPlayer()
        clsMPlayer.PlayMelody(txtTune2.Text, CInt(txtTuneTempo2.Text))
    End Sub

    Private Sub btnPlayMelody3_Click(sender As Object, e As EventArgs) Handles btnPlayMelody3.Click
        Dim clsMPlayer As New clsMelodyPlayer()
        clsMPlayer.PlayMelody(txtTune3.Text, CInt(txtTuneTempo3.Text))
    End Sub

    Private Sub btnPlayMelody_LostFocus(sender As Object, e As EventArgs) Handles btnPlayMelody1.LostFocus, _
            btnPlayMelody2.LostFocus, btnPlayMelody3.LostFocus
        ' Stops any sound playing through My.Computer.Audio when focus leaves a play button.
        My.Computer.Audio.Stop()
    End Sub
End Class
