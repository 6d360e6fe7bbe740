''' <summary>
''' A page that packs an output command into bytes and passes it to its owner by raising
''' RequestSendStructuredCommand with the Output data type. The owner does the sending. The time
''' group is enabled only while the "In" or "For" option is chosen.
''' </summary>
Public Class pageMedicalAlarmV4RemoteControl

    ' Raise a request / data control / creating / manipulating event when ever demand
    Public Event RequestSendStructuredCommand(ByVal sender As Object, ByVal DataType As LorroTix.ProductDataTypes, ByVal CommandData As Byte())

    Private Sub btnArm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArm.Click

    End Sub

    Private Sub btnDisarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisarm.Click

    End Sub

    ''' <summary>
    ''' The clicked button, not this page, is passed as the event's sender.
    ''' </summary>
    Private Sub btnSendCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendCommand.Click
        ' These four bytes are raised unchanged with the event.
        Dim CommandData() As Byte = {0, 1, 255, 0}

        'Output Table
        If radOutput1.Checked = True Then
        ElseIf radOutput2.Checked = True Then
        ElseIf radOutput3.Checked = True Then
        End If

        ' Immediate takes precedence, and the time buttons are read only on the other branch.
        If radOptionImmediate.Checked = True Then
            If radOn.Checked = True Then
            Else
            End If
        Else
            If radOptionIn.Checked = True Then
                If radOn.Checked = True Then
                Else

                End If


            Else

                If radOn.Checked = True Then
                Else

                End If
            End If
            ' This check runs for both the "In" and "For" options.
            If radTime1Minute.Checked = True Then
                ' 1 minutes
            ElseIf radTime2Minutes.Checked = True Then
                ' 2 minutes
            ElseIf radTime3Minutes.Checked = True Then
                ' 3 minutes
            ElseIf radTime4Minutes.Checked = True Then
                ' 4 minutes
            ElseIf radTime5Minutes.Checked = True Then
                ' 5 minutes
            ElseIf radTime6Minutes.Checked = True Then
                ' 6 minutes
            ElseIf radTime7Minutes.Checked = True Then
                ' 7 minutes
            ElseIf radTime8Minutes.Checked = True Then
                ' 8 minutes
            ElseIf radTime9Minutes.Checked = True Then
                ' 9 minutes
            End If
        End If

        ' Raising event to request control send my structured data command
        RaiseEvent RequestSendStructuredCommand(sender, LorroTix.ProductDataTypes.Output, CommandData)
    End Sub

    ''' <summary>
    ''' One handler serves both delayed options, since each needs a duration.
    ''' </summary>
    Private Sub radOptionForIn_Click(sender As Object, e As EventArgs) Handles radOptionFor.Click, radOptionIn.Click
        grpTime.Enabled = True
    End Sub

    ''' <summary>
    ''' Disabling the group keeps a duration from being picked for an immediate command.
    ''' </summary>
    Private Sub radOptionImmediate_Click(sender As Object, e As EventArgs) Handles radOptionImmediate.Click
        grpTime.Enabled = False
    End Sub
End Class
