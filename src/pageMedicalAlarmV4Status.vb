''' <summary>
''' Shows a medical alarm unit's stored status for the current customer as formatted text in a rich
''' text box. RefreshFormData reads that customer's row from tblMedicalAlarmV4Status into dtOptions.
''' It then writes bold headings and tab-aligned lines through StatusTextAddHeading,
''' StatusTextAddStatusData and the small formatter functions. Each per-device integer is unpacked
''' by the nested StatusData class into readable values. Load sets blnFormLoaded before the first
''' refresh, and the receive button only raises RequestUpDownLoad for the host to handle.
''' </summary>
Public Class pageMedicalAlarmV4Status
    Const PageTable As String = "tblMedicalAlarmV4Status"

    Dim blnDataChanged As Boolean
    Dim blnFormLoaded As Boolean
    Dim dtOptions As New DataTable

    Public Event RequestUpDownLoad(ByVal sender As Object, ByVal Operation As clsCustomer.ZenritroCommsFunctions)

    Private Sub pageMedicalAlarmV4Status_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Flag the form as loaded
        blnFormLoaded = True
        'Load data for the current customer
        Call RefreshFormData()

    End Sub

    ''' <summary>
    ''' Does nothing until Load has set blnFormLoaded, so a host can call it early; Load then calls
    ''' it once. The text is cleared before each new fill is appended.
    ''' </summary>
    Public Sub RefreshFormData()

        If blnFormLoaded Then

            Dim strSQL As String
            ' CustomerType is a text buffer, not a type: it gathers the area lines and is emptied
            ' again before the output lines.
            Dim CustomerType As String = ""
            strSQL = "SELECT * from tblMedicalAlarmV4Status WHERE CustomerID = " & cCustomer.CustomerID.ToString

            ' FillDataTable's Boolean result chooses between rendering the status and showing the
            ' database error dialog.
            If FillDataTable(dtOptions, strSQL) Then
                txtStatus.Clear()
                Try
                    ' Only the first row is read. If the query returns no rows, Rows(0) throws and
                    ' the Catch shows the message, and the box stays empty because it was cleared
                    ' just before.
                    With dtOptions.Rows(0)
                        ' A 140-pixel tab stop lines up every value that follows a label and vbTab
                        ' in one column.
                        txtStatus.SelectionTabs = {140}
                        StatusTextAddHeading("Main Unit")
                        ' The cell is an Object passed where StatusData expects an Integer, so it
                        ' is converted implicitly; a DBNull cell fails the conversion and ends up
                        ' in the Catch below.
                        StatusTextAddStatusData(New StatusData(.Item("StatusMainUnit")))

                        txtStatus.AppendText(vbCrLf)

                        ' Column names are built from the counter, so StatusRadioKey1 to
                        ' StatusRadioKey8 must all exist in the row.
                        For radioNumber = 1 To 8
                            StatusTextAddHeading("Pendant " & radioNumber.ToString)
                            StatusTextAddStatusData(New StatusData(.Item("StatusRadioKey" & radioNumber.ToString)))
                            txtStatus.AppendText(vbCrLf)
                        Next

                        For radioNumber = 1 To 8
                            StatusTextAddHeading("Radio Device " & radioNumber.ToString)
                            StatusTextAddStatusData(New StatusData(.Item("StatusRadioDetector" & radioNumber.ToString)))
                            txtStatus.AppendText(vbCrLf)
                        Next

                        StatusTextAddHeading("System Area Status")
                        ' Buffered lines are appended in one call; CustomerType must be reset
                        ' before its next use, as is done for the outputs.
                        CustomerType &= "Armed: " & vbTab & ArmedStatus(.Item("StatusArmed")) & vbCrLf
                        CustomerType &= "Alarm: " & vbTab & TrueFalseStatus(.Item("StatusAlarm")) & vbCrLf
                        txtStatus.AppendText(CustomerType)
                        txtStatus.AppendText(vbCrLf)
                        StatusTextAddHeading("System Faults Status")

                        txtStatus.AppendText("Mains Fail Reported: " & vbTab & TrueFalseStatus(.Item("StatusMainsFailReported")) & vbCrLf)
                        txtStatus.AppendText("Mains Fail Time: " & vbTab & MinutesStatus(.Item("StatusMainsFailMinutes")) & vbCrLf)
                        txtStatus.AppendText("Line Fail Time: " & vbTab & MinutesStatus(.Item("StatusLineFailMinutes")) & vbCrLf)

                        txtStatus.AppendText("Port Fail: " & vbTab & TrueFalseStatus(.Item("StatusPortFail")) & vbCrLf)
                        txtStatus.AppendText("Battery Fault: " & vbTab & TrueFalseStatus(.Item("StatusBatteryFail")) & vbCrLf)

                        txtStatus.AppendText(vbCrLf)
                        StatusTextAddHeading("Outputs")
                        CustomerType = ""
                        CustomerType &= "Output 1: " & vbTab & OutputStatus(.Item("StatusOutput1")) & vbCrLf
                        CustomerType &= "Output 2: " & vbTab & OutputStatus(.Item("StatusOutput2")) & vbCrLf
                        CustomerType &= "Output 3: " & vbTab & OutputStatus(.Item("StatusOutput3")) & vbCrLf
                        txtStatus.AppendText(CustomerType)

                    End With
                Catch ex As Exception
                    ' An error part-way through leaves whatever text was already appended in the
                    ' box.
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")
                End Try
            Else
                MessageBox.Show("Error Loading Data", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            ' The flag is cleared on both success and failure.
            blnDataChanged = False
        End If
    End Sub

    Public Sub StatusTextAddHeading(ByVal HeadingText As String)
        ' Setting SelectionFont before AppendText makes the appended heading bold; restoring the
        ' control's base font afterwards keeps the following lines regular.
        txtStatus.SelectionFont = New Drawing.Font(txtStatus.Font.Name, txtStatus.Font.Size, FontStyle.Bold)
        txtStatus.AppendText(HeadingText & vbCrLf)
        txtStatus.SelectionFont = txtStatus.Font
    End Sub

    Public Sub StatusTextAddStatusData(ByVal Data As StatusData)
        ' The tab stop is set again here so this method also aligns correctly when called outside
        ' RefreshFormData.
        txtStatus.SelectionTabs = {140}

        ' Lines follow StatusData's bit order from low to high, so a new field is added here and
        ' as a property there.
        txtStatus.AppendText("Unsealed/Activated: " & vbTab & Data.Activated & vbCrLf)
        txtStatus.AppendText("Entry Delay: " & vbTab & Data.EntryDelay & vbCrLf)
        txtStatus.AppendText("Alarm: " & vbTab & Data.Alarm & vbCrLf)

        txtStatus.AppendText("Call Delay: " & vbTab & Data.CallDelay & vbCrLf)
        txtStatus.AppendText("Alarm Call: " & vbTab & Data.AlarmCall & vbCrLf)
        txtStatus.AppendText("Auto Exclude: " & vbTab & Data.AutoExclude & vbCrLf)
        txtStatus.AppendText("Exit Delay: " & vbTab & Data.ExitDelay & vbCrLf)
        txtStatus.AppendText("Tamper Unsealed: " & vbTab & Data.Tamper & vbCrLf)
        txtStatus.AppendText("Battery: " & vbTab & Data.Battery & vbCrLf)
        txtStatus.AppendText("Supervisory: " & vbTab & Data.Supervisory & vbCrLf)

        txtStatus.AppendText("Inactivity Delay: " & vbTab & Data.InactivityDelay & vbCrLf)
        txtStatus.AppendText("Inactivity Alarm: " & vbTab & Data.InactivityAlarm & vbCrLf)

    End Sub

    ''' <summary>
    ''' 1 gives "1 Minute", any other value, including 0, gives "N Minutes": 5 gives "5 Minutes".
    ''' </summary>
    Public Function MinutesStatus(ByVal Status As Integer) As String
        Select Case Status
            Case 1
                Return "1 Minute"
            Case Else
                Return Status.ToString & " Minutes"
        End Select
    End Function

    ''' <summary>
    ''' 0 gives Normal, 1 Armed, 2 Home; any other code gives "Unknown".
    ''' </summary>
    Public Function ArmedStatus(ByVal Status As Integer) As String
        Select Case Status
            Case 0
                Return "Normal"
            Case 1
                Return "Armed"
            Case 2
                Return "Home"
            Case Else
                Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' A Boolean holds only two values, so the Case Else branch is never reached; the cell's value
    ''' is converted on the way in.
    ''' </summary>
    Public Function TrueFalseStatus(ByVal Status As Boolean) As String
        Select Case Status
            Case False
                Return "False"
            Case True
                Return "True"
            Case Else
                Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Only False gives "Off"; every True value gives "On".
    ''' </summary>
    Public Function OutputStatus(ByVal OutputState As Boolean) As String
        If OutputState = False Then
            Return "Off"
        Else
            Return "On"
        End If
    End Function


    Private Sub btnReceiveStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiveStatus.Click
        ' The sender passed on is the button, not this page; the host decides what the request
        ' does.
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.ReceiveStatusFromProduct)
    End Sub

    ''' <summary>
    ''' Wraps one packed status integer. Bit 0 is activated, bit 1 entry delay, bits 2–3 alarm
    ''' count, bit 4 call delay, bits 5–6 alarm calls, bit 7 auto exclude, bit 8 exit delay, bit 9
    ''' tamper, bit 10 battery, bits 11–16 supervisory, bit 17 inactivity delay, bit 18 inactivity
    ''' alarm.
    ''' </summary>
    Public Class StatusData
        Private intStatusData As Integer

        Public Sub New(ByVal Data As Integer)
            intStatusData = Data
        End Sub

        Public ReadOnly Property Activated() As String
            Get
                If (intStatusData And &H1) <> 0 Then
                    Return "True"
                Else
                    Return "False"
                End If
            End Get
        End Property

        Public ReadOnly Property EntryDelay() As String
            Get
                If (intStatusData And &H2) <> 0 Then
                    Return "Active"
                Else
                    Return "Not Active"
                End If
            End Get
        End Property

        Public ReadOnly Property Alarm() As String
            Get
                ' Integer division by 4 shifts right two bits and And 3 keeps two, so the result
                ' is always 0–3. For example 12 gives 3, "Locked Out Alarm", and 4 gives 1, "1
                ' Alarm".
                Select Case (intStatusData \ 4) And 3
                    Case 0
                        Return "Not Alarmed"
                    Case 1
                        Return "1 Alarm"
                    Case 2
                        Return "2 Alarms"
                    Case 3
                        Return "Locked Out Alarm"
                    Case Else
                        Return "Unknown"
                End Select
            End Get
        End Property

        Public ReadOnly Property CallDelay() As String
            Get
                If (intStatusData And &H10) <> 0 Then
                    Return "Activated"
                Else
                    Return "Not Activated"
                End If
            End Get
        End Property

        Public ReadOnly Property AlarmCall() As String
            Get
                ' Division by 32 shifts right five bits to reach bits 5–6: 96 gives 3, "Locked Out
                ' Alarm", and 32 gives 1.
                Select Case (intStatusData \ 32) And 3
                    Case 0
                        Return "Not Alarmed"
                    Case 1
                        Return "1 Call Alarm"
                    Case 2
                        Return "2 Call Alarms"
                    Case 3
                        Return "Locked Out Alarm"
                    Case Else
                        Return "Unknown"
                End Select
            End Get
        End Property

        Public ReadOnly Property AutoExclude() As String
            Get
                If (intStatusData And &H80) <> 0 Then
                    Return "Excluded"
                Else
                    Return "Not Excluded"
                End If
            End Get
        End Property

        Public ReadOnly Property ExitDelay() As String
            Get
                If (intStatusData And &H100) <> 0 Then
                    Return "Active"
                Else
                    Return "Not Active"
                End If
            End Get
        End Property

        Public ReadOnly Property Tamper() As String
            Get
                If (intStatusData And &H200) <> 0 Then
                    Return "Unsealed"
                Else
                    Return "Normal"
                End If
            End Get
        End Property

        Public ReadOnly Property Battery() As String
            Get
                If (intStatusData And &H400) <> 0 Then
                    Return "Low"
                Else
                    Return "OK"
                End If
            End Get
        End Property

        Public ReadOnly Property Supervisory() As String
            Get
                ' Division by 2048 shifts right eleven bits and And 63 keeps six, giving the plain
                ' number 0–63. For example 22528 (&H5800) gives 11, shown as "11".
                Return ((intStatusData \ 2048) And 63).ToString
            End Get
        End Property

        Public ReadOnly Property InactivityDelay() As String
            Get
                ' The inactivity flags sit at bits 17 and 18, just above the six supervisory bits
                ' 11–16.
                If (intStatusData And &H20000) <> 0 Then
                    Return "Activated"
                Else
                    Return "Not Activated"
                End If
            End Get
        End Property

        Public ReadOnly Property InactivityAlarm() As String
            Get
                If (intStatusData And &H40000) <> 0 Then
                    Return "Activated"
                Else
                    Return "Not Activated"
                End If
            End Get
        End Property

    End Class
End Class
