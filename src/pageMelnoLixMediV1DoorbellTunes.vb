''' <summary>
''' Loads one customer's three doorbell tunes and their tempos from tblMelnoLixMedi into text boxes,
''' lets the user edit and preview them, and writes them back. Loading sets a flag, fills the
''' note-symbol help label, refreshes the data and colours changed labels, in that order. While
''' editing, Enter records the box's text, KeyPress filters keys, Validating range-checks tempos,
''' and Validated marks the page dirty. SaveFormData, called from outside, writes only when an edit
''' was recorded. The play buttons pass a tune and its tempo to clsMelodyPlayer, and audio stops
''' when a play button loses focus.
''' </summary>
Public Class pageMelnoLixMediV1DoorbellTunes
    Private Const PageTable As String = "tblMelnoLixMedi"
    ''' <summary>
    ''' Set by any Validated event and cleared on refresh or before a save; UpdateDatabase sets it
    ''' back when the update fails, so the next save tries again.
    ''' </summary>
    Private blnDataChanged As Boolean
    ''' <summary>
    ''' RefreshFormData does nothing until Load has set this, so earlier outside calls skip the
    ''' query.
    ''' </summary>
    Private blnFormLoaded As Boolean
    ''' <summary>
    ''' One field serves all six boxes, which works because only the focused box can be edited or
    ''' validated.
    ''' </summary>
    Private strOriginalText As String


    Private Sub ageMelnoLixMediV1DoorbellTunes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Must come before RefreshFormData, or the refresh returns without loading anything.
        blnFormLoaded = True
        Call setProgrammingInformation()
        Call RefreshFormData()
        Call CheckChanges()
    End Sub

    Private Sub setProgrammingInformation()
        ' Lists the symbols that TuneTextBox_KeyPress lets through: digits, * and #.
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
        ' Runs the focused box's Validating and Validated first, so an edit still in progress sets
        ' the flag before it is tested.
        Me.Validate()
        If blnDataChanged Then
            blnDataChanged = False
            Call UpdateDatabase()
        End If
    End Sub

    Public Sub RefreshFormData()
        If blnFormLoaded Then
            Dim tblPage As New DataTable
            Dim strSQL As String = "SELECT * from tblMelnoLixMedi WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString
            If clsDatabase.FillDataTable(tblPage, strSQL) Then
                Try
                    ' If the customer has no row, Rows(0) throws and the catch shows the message,
                    ' leaving the boxes unchanged; only the first row is ever read.
                    With tblPage.Rows(0)
                        txtTuneTempo1.Text = .Item("DoorbellTuneTempo1").ToString
                        txtTuneTempo2.Text = .Item("DoorbellTuneTempo2").ToString
                        txtTuneTempo3.Text = .Item("DoorbellTuneTempo3").ToString
                        txtTune1.Text = .Item("DoorbellTune1").ToString
                        txtTune2.Text = .Item("DoorbellTune2").ToString
                        txtTune3.Text = .Item("DoorbellTune3").ToString
                    End With
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            ' Values that were just loaded count as unchanged, whether or not the load worked.
            blnDataChanged = False
        End If
    End Sub

    Private Sub UpdateDatabase()
        ' Tempo text goes in unquoted as numbers, while tune text is quoted with any single quote
        ' doubled so the literal stays closed.
        If Not clsDatabase.ExecuteSQLUpdateStatement("UPDATE tblMelnoLixMedi SET DoorbellTuneTempo1 = " & txtTuneTempo1.Text & _
                                                     ", DoorbellTuneTempo2 = " & txtTuneTempo2.Text & _
                                                     ", DoorbellTuneTempo3 = " & txtTuneTempo3.Text & _
                                                     ", DoorbellTune1 = '" & txtTune1.Text.Replace("'", "''") & _
                                                     "', DoorbellTune2 = '" & txtTune2.Text.Replace("'", "''") & _
                                                     "', DoorbellTune3 = '" & txtTune3.Text.Replace("'", "''") & _
                                                     "' WHERE CustomerID = " & Globals.cCustomer.CustomerID.ToString) Then
            ' Keeps the edits marked as unsaved after a failed update.
            blnDataChanged = True
            MsgBox("Update Failed.", MsgBoxStyle.Critical, "Update")
        End If
    End Sub

    Private Sub CheckChanges()
        Dim blnChanged() As Boolean

        ' Reads the first six entries, and a true entry turns the matching melody label red.
        blnChanged = CheckData.OptionsChanged

        If blnChanged(0) Then lblMelodyDoorbell1.ForeColor = Color.Red
        If blnChanged(1) Then lblMelodyDoorbell2.ForeColor = Color.Red
        If blnChanged(2) Then lblMelodyDoorbell3.ForeColor = Color.Red
        If blnChanged(3) Then lblMelodyDoorbell1.ForeColor = Color.Red
        If blnChanged(4) Then lblMelodyDoorbell2.ForeColor = Color.Red
        If blnChanged(5) Then lblMelodyDoorbell3.ForeColor = Color.Red
    End Sub


    Private Sub EnterTextBoxToBeValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTuneTempo1.Enter, txtTuneTempo2.Enter, txtTuneTempo3.Enter, txtTune1.Enter, txtTune2.Enter, txtTune3.Enter
        strOriginalText = CType(sender, TextBox).Text
    End Sub

    Private Sub NumericTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTuneTempo1.KeyPress, txtTuneTempo2.KeyPress, txtTuneTempo3.KeyPress
        ' Enter moves focus to the parent, which starts validation of the box, and marking it
        ' handled keeps the key out of the text.
        If e.KeyChar = Chr(Keys.Enter) Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not (Char.IsDigit((e.KeyChar))) AndAlso (e.KeyChar >= Chr(32)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TuneTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTune1.KeyPress, txtTune2.KeyPress, txtTune3.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Then
            CType(sender, TextBox).Parent.Focus()
            e.Handled = True
        ElseIf Not (e.KeyChar Like "[0-9*#]") AndAlso (e.KeyChar >= Chr(32)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtTempo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTuneTempo1.Validating, txtTuneTempo2.Validating, txtTuneTempo3.Validating
        ' Tempos must be from 0 to 255, and cancelling keeps focus in the box until the value
        ' passes.
        If Not CheckData.ValidateNumber(CType(sender, TextBox), 0, 255, "The Tempo can be from 0 to 255.", strOriginalText) Then
            e.Cancel = True
        End If
    End Sub

    'If any textbox loses focus then recorded the fact that the data has changed.
    Private Sub ControlValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTuneTempo1.Validated, txtTuneTempo2.Validated, txtTuneTempo3.Validated, txtTune1.Validated, txtTune2.Validated, txtTune3.Validated
        ' Validated fires only after a Validating that was not cancelled, so a rejected tempo
        ' never marks the page dirty.
        blnDataChanged = True
    End Sub


    Private Sub btnPlayMelody1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPlayMelody1.Click
        Dim melodyPlayer As New clsMelodyPlayer
        ' Each click makes a new player; CInt parses the tempo box as it is when clicked.
        melodyPlayer.PlayMelody(txtTune1.Text, CInt(txtTuneTempo1.Text))
    End Sub


    Private Sub btnPlayMelody2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPlayMelody2.Click
        Dim melodyPlayer As New clsMelodyPlayer
        melodyPlayer.PlayMelody(txtTune2.Text, CInt(txtTuneTempo2.Text))
    End Sub

    Private Sub btnPlayMelody3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPlayMelody3.Click
        Dim melodyPlayer As New clsMelodyPlayer
        melodyPlayer.PlayMelody(txtTune3.Text, CInt(txtTuneTempo3.Text))
    End Sub

    Private Sub btnPlayMelody_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles btnPlayMelody1.LostFocus, btnPlayMelody2.LostFocus, btnPlayMelody3.LostFocus
        ' Stops whatever My.Computer.Audio is playing once any of the three play buttons loses
        ' focus.
        My.Computer.Audio.Stop()
    End Sub

End Class
