''' <summary>
''' Lets the user pick a date and time for the parent product with a calendar and a time picker, and
''' writes it to ParentProduct.ProductTime only when SaveFormData runs after a change.
''' RefreshFormData loads the stored time, and DisplaySeletedDateTime pushes one value into both
''' controls and the text box. The change handlers rebuild a value from the calendar's day plus the
''' picker's time. blnUpdatingData stops those handlers from marking a change while the form fills
''' the controls itself. The comms buttons only raise RequestUpDownLoad for the owner to handle.
''' </summary>
Public Class pageMediMinderTime
    Public Event RequestUpDownLoad(ByVal sender As Object, ByVal Operation As clsCustomer.ZenritroCommsFunctions)
    Public ParentProduct As clsMediMinder
    ''' <summary>
    ''' True only while RefreshFormData is filling the controls.
    ''' </summary>
    Private blnUpdatingData As Boolean
    ''' <summary>
    ''' Set by user edits and the current-time button, and cleared once the value is written back.
    ''' </summary>
    Private blnDataChanged As Boolean
    Public Sub New(ByVal Parent As clsMediMinder)
        InitializeComponent()
        ParentProduct = Parent
    End Sub

    Private Sub pageMediMinderTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RefreshFormData()
    End Sub

    Public Sub RefreshFormData()
        blnUpdatingData = True

        Dim MedicalDateTime As Date = ParentProduct.ProductTime
        ' A stored time earlier than the calendar's MinDate, such as Date.MinValue, is shown as 1
        ' January 2000 instead.
        If MedicalDateTime < MonthCalendar1.MinDate Then
            MedicalDateTime = New Date(2000, 1, 1)
        End If
        DisplaySeletedDateTime(MedicalDateTime)
        blnUpdatingData = False
    End Sub

    Private Sub UpdateDatabase()
        If blnDataChanged = True Then
            ' Takes the day from the calendar and the hour, minute and second from the picker, so
            ' the picker's own date part is ignored.
            ParentProduct.ProductTime = New Date(MonthCalendar1.SelectionStart.Year, MonthCalendar1.SelectionStart.Month, MonthCalendar1.SelectionStart.Day, DateTimePicker1.Value.Hour, DateTimePicker1.Value.Minute, DateTimePicker1.Value.Second)
            blnDataChanged = False
        End If
    End Sub

    Public Sub SaveFormData()
        ' Runs control validation before the changed flag is read.
        Me.Validate()
        If blnDataChanged = True Then
            UpdateDatabase()
        End If
        blnDataChanged = False
    End Sub

    Private Sub btnSetToCurrentTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetToCurrentTime.Click
        blnDataChanged = True
        DisplaySeletedDateTime(Date.Now)
    End Sub

    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        If blnUpdatingData = False Then
            ' Handler events can also arrive from the display code itself, but this path runs only
            ' for user changes.
            SetSeletedDateTime(MonthCalendar1.SelectionStart.Year, MonthCalendar1.SelectionStart.Month, MonthCalendar1.SelectionStart.Day, DateTimePicker1.Value.Hour, DateTimePicker1.Value.Minute, DateTimePicker1.Value.Second)
            blnDataChanged = True
        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If blnUpdatingData = False Then
            SetSeletedDateTime(MonthCalendar1.SelectionStart.Year, MonthCalendar1.SelectionStart.Month, MonthCalendar1.SelectionStart.Day, DateTimePicker1.Value.Hour, DateTimePicker1.Value.Minute, DateTimePicker1.Value.Second)
            blnDataChanged = True
        End If
    End Sub

    Private Sub SetSeletedDateTime(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Hour As Integer, ByVal Minute As Integer, ByVal Second As Integer)
        'fix invalid values
        If Day < 1 Then Day = 1
        If Month < 1 OrElse Month > 12 Then Month = 1

        'cannot set day in Febaury = 30, so find out days in month and adjust day if required
        Dim DaysInMonth As Integer = Date.DaysInMonth(Year, Month)
        ' Example: year 2023, month 2, day 31 gives 28 days in the month, so day becomes 28.
        If Day > DaysInMonth Then Day = DaysInMonth
        DisplaySeletedDateTime(New Date(Year, Month, Day, Hour, Minute, Second))
    End Sub

    Private Sub DisplaySeletedDateTime(ByVal dateSelectedDate As Date)
        ' Mono's SetDate raises DateChanged even for the date already shown, whose handler calls
        ' back here; only a new date is set.
        If MonthCalendar1.SelectionStart.Date <> dateSelectedDate.Date Then MonthCalendar1.SetDate(dateSelectedDate)
        DateTimePicker1.Value = dateSelectedDate
        ' The "yyy" year format prints at least three digits, so 2024 shows as 2024.
        txtSelectedDateTime.Text = dateSelectedDate.ToString("dddd, d MMMM yyy h:mm:ss tt")
    End Sub

    Private Sub btnReceiveProductTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiveProductTime.Click
        ' Passes the clicked button as sender, and the owner performs the transfer.
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.ReceiveTimeFromProduct)
    End Sub

    Private Sub btnSendProductTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendProductTime.Click
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.SendTimeToProduct)
    End Sub

End Class
