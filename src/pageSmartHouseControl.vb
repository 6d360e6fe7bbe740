''' <summary>
''' Turns the user's choices on this page into a three-byte command of output, option and time, and
''' passes it out through the RequestSendSmartHouseCommand event instead of sending it itself.
''' Button clicks read the radio buttons to build the bytes. The option radios switch whether the
''' time group can be edited.
''' </summary>
Public Class pageSmartHouseControl

#Region " CONTRUCTOR "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "EVENTS"
    ''' <summary>
    ''' Carries the output, option and time bytes, with the clicked control passed on as sender.
    ''' </summary>
    Public Event RequestSendSmartHouseCommand(ByVal sender As Object, ByVal SmartHouseCommandOutput As Byte, ByVal SmartHouseCommandOption As Byte, ByVal SmartHouseCommandTime As Byte)
#End Region

#Region "EVENT HANDLERS"

    Private Sub btnArm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArm.Click
        ' Sends output 0, option 5 and time 0. Option 5 is the same byte that btnSendCommand_Click
        ' produces for For plus On.
        RaiseEvent RequestSendSmartHouseCommand(sender, 0, 5, 0)
    End Sub

    Private Sub btnDisarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisarm.Click
        ' Same as arming but with option 7, which matches For plus Off.
        RaiseEvent RequestSendSmartHouseCommand(sender, 0, 7, 0)
    End Sub

    Private Sub btnSendCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendCommand.Click
        ' Byte locals start at 0, so if no output or time radio is checked, the event carries 0
        ' for that byte.
        Dim SmartHouseCommandOutput As Byte
        Dim SmartHouseCommandOption As Byte
        Dim SmartHouseCommandTime As Byte

        If radOutput1.Checked Then
            SmartHouseCommandOutput = 1
        ElseIf radOutput2.Checked Then
            SmartHouseCommandOutput = 2
        ElseIf radOutput3.Checked Then
            SmartHouseCommandOutput = 3
        End If

        If radOptionImmediate.Checked Then
            ' Immediate sends option 3 for On and 1 otherwise. The time is fixed at 1 and the time
            ' radios are not read.
            If radOn.Checked Then SmartHouseCommandOption = 3 Else SmartHouseCommandOption = 1
            SmartHouseCommandTime = 1
        Else
            ' In sends option 6 for On or 8 for Off, and For sends 5 or 7. For example, In with
            ' Off and 4 minutes sends option 8 and time 4.
            If radOptionIn.Checked Then
                If radOn.Checked Then
                    SmartHouseCommandOption = 6
                Else
                    SmartHouseCommandOption = 8
                End If
            Else ' Option = For
                If radOn.Checked Then SmartHouseCommandOption = 5 Else SmartHouseCommandOption = 7
            End If
            ' Time
            If radTime1Minute.Checked Then
                SmartHouseCommandTime = 1
            ElseIf radTime2Minutes.Checked Then
                SmartHouseCommandTime = 2
            ElseIf radTime3Minutes.Checked Then
                SmartHouseCommandTime = 3
            ElseIf radTime4Minutes.Checked Then
                SmartHouseCommandTime = 4
            ElseIf radTime5Minutes.Checked Then
                SmartHouseCommandTime = 5
            ElseIf radTime6Minutes.Checked Then
                SmartHouseCommandTime = 6
            ElseIf radTime7Minutes.Checked Then
                SmartHouseCommandTime = 7
            ElseIf radTime8Minutes.Checked Then
                SmartHouseCommandTime = 8
            ElseIf radTime9Minutes.Checked Then
                SmartHouseCommandTime = 9
            End If
        End If

        RaiseEvent RequestSendSmartHouseCommand(sender, SmartHouseCommandOutput, SmartHouseCommandOption, SmartHouseCommandTime)
    End Sub

    Private Sub radOptionForIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radOptionIn.Click, radOptionFor.Click
        ' One handler serves both In and For, the only options whose command reads the time
        ' radios.
        grpTime.Enabled = True
    End Sub

    Private Sub radOptionImmediate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radOptionImmediate.Click
        ' The time group stays disabled while Immediate is chosen, since that option always sends
        ' time 1.
        grpTime.Enabled = False
    End Sub

#End Region

End Class
