''' <summary>
''' Lets the user view and edit a product's clock value, with the date from a calendar and the time
''' of day from a time picker. RefreshFormData loads ParentProduct.ProductTime into both controls
''' under blnUpdatingData, so the change handlers do not count that load as an edit. User edits and
''' the current-time button set blnDataChanged, and SaveFormData writes the combined date and time
''' back only when that flag is set. The receive and send buttons only raise RequestUpDownLoad,
''' leaving the transfer itself to whoever handles the event.
''' </summary>
Public Class pageMedicalAlarmV4Time

    Public Event RequestUpDownLoad(ByVal sender As System.Object, ByVal Operation As clsCustomer.ZenritroCommsFunctions)

    Public ParentProduct As clsMedicalAlarmV4

    ''' <summary>
    ''' True only while RefreshFormData is pushing stored values into the controls.
    ''' </summary>
    Dim blnUpdatingData As Boolean
    ''' <summary>
    ''' Set by any user edit and cleared once the value is written back or saved.
    ''' </summary>
    Dim blnDataChanged As Boolean

    Public Sub New(ByVal Parent As clsMedicalAlarmV4)
        InitializeComponent()
        ParentProduct = Parent
    End Sub

    Private Sub pageMedicalAlarmV4Time_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshFormData()

    End Sub

    Public Sub RefreshFormData()
        blnUpdatingData = True
        Dim dtSelectedDate As DateTime = ParentProduct.ProductTime()
        ' A stored time earlier than the calendar's minimum is shown as midnight on 1 January 2000
        ' instead.
        If (dtSelectedDate < MonthCalendar1.MinDate) Then
            dtSelectedDate = New DateTime(2000, 1, 1)
        End If
        DisplaySeletedDateTime(dtSelectedDate)
        blnUpdatingData = False
    End Sub

    Private Sub UpdateDatabase()
        If blnDataChanged Then
            ' The date comes from the calendar selection and the time from the picker, so the
            ' picker's own date part is never stored.
            ParentProduct.ProductTime() = New DateTime(MonthCalendar1.SelectionStart.Year, MonthCalendar1.SelectionStart.Month, MonthCalendar1.SelectionStart.Day, DateTimePicker1.Value.Hour, DateTimePicker1.Value.Minute, DateTimePicker1.Value.Second)
            blnDataChanged = False
        End If
    End Sub

    Public Sub SaveFormData()
        ' Validate runs first so a pending edit in a control is committed before the flag is
        ' checked.
        Me.Validate()
        If blnDataChanged Then
            UpdateDatabase()
        End If
        blnDataChanged = False
    End Sub

    Private Sub btnSetToCurrentTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetToCurrentTime.Click
        blnDataChanged = True
        DisplaySeletedDateTime(Date.Now)
    End Sub

    Private Sub MonthCalendar1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        If Not blnUpdatingData Then
            ' The full value is rebuilt from both controls so the calendar, picker and text box
            ' all show the same moment.
            SetSeletedDateTime(MonthCalendar1.SelectionStart.Year, MonthCalendar1.SelectionStart.Month, MonthCalendar1.SelectionStart.Day, DateTimePicker1.Value.Hour, DateTimePicker1.Value.Minute, DateTimePicker1.Value.Second)
            blnDataChanged = True
        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If Not blnUpdatingData Then
            SetSeletedDateTime(MonthCalendar1.SelectionStart.Year, MonthCalendar1.SelectionStart.Month, MonthCalendar1.SelectionStart.Day, DateTimePicker1.Value.Hour, DateTimePicker1.Value.Minute, DateTimePicker1.Value.Second)
            blnDataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Out-of-range parts are clamped rather than rejected, e.g. month 2 with day 31 in a non-leap
    ''' year gives DaysInMonth 28, so day 28.
    ''' </summary>
    Private Sub SetSeletedDateTime(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Hour As Integer, ByVal Minute As Integer, ByVal Second As Integer)
        If Day < 1 Then
            Day = 1
        End If
        If Month < 1 OrElse Month > 12 Then
            Month = 1
        End If
        Dim DaysInMonth As Integer = DateTime.DaysInMonth(Year, Month)
        If Day > DaysInMonth Then
            Day = DaysInMonth
        End If
        DisplaySeletedDateTime(New DateTime(Year, Month, Day, Hour, Minute, Second))
    End Sub

    Private Sub DisplaySeletedDateTime(ByVal dateSelectedDate As DateTime)
        ' Mono's SetDate raises DateChanged even for the date already shown, whose handler calls
        ' back here; only a new date is set.
        If MonthCalendar1.SelectionStart.Date <> dateSelectedDate.Date Then MonthCalendar1.SetDate(dateSelectedDate)
        DateTimePicker1.Value = dateSelectedDate
        txtSelectedDateTime.Text = dateSelectedDate.ToString("dddd, d MMMM yyy h:mm:ss tt")
    End Sub

    Private Sub btnReceiveProductTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiveProductTime.Click
        ' Sender is passed on so the handler can tell which button asked.
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.ReceiveTimeFromProduct)
    End Sub

    Private Sub btnSendProductTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendProductTime.Click
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.SendTimeToProduct)
    End Sub
End Class
