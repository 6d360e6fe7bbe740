' Edits the date and time stored on a clsMediMinder4G product through a month calendar and a time
' picker. RefreshFormData loads ParentProduct.ProductTime into both controls with blnUpdatingData
' set, so the change handlers skip those programmatic updates. User edits rebuild one combined
' value, redisplay it and set blnDataChanged. SaveFormData writes the value back only when that
' flag is set. The send and receive buttons only raise RequestUpDownLoad and leave the transfer to
' the handler.
Option Strict On
Option Explicit On

Public Class pageMediMinder4GTime

    ''' <summary>
    ''' Carries the matching ZenritroCommsFunctions value from the send or receive button; this page
    ''' does no transfer itself.
    ''' </summary>
    Public Event RequestUpDownLoad(ByVal sender As Object, ByVal Operation As clsCustomer.ZenritroCommsFunctions)
    Public ParentProduct As clsMediMinder4G

    ''' <summary>
    ''' True while RefreshFormData fills the controls, so DateChanged and ValueChanged do not mark
    ''' the page dirty.
    ''' </summary>
    Private blnUpdatingData As Boolean
    Private blnDataChanged As Boolean


    Public Sub New(ByVal Parent As clsMediMinder4G)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ParentProduct = Parent
    End Sub

    Private Sub pageMediMinder4GTime_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        RefreshFormData()
    End Sub

    Public Sub RefreshFormData()
        blnUpdatingData = True
        Dim DateSelectedDate As Date
        DateSelectedDate = ParentProduct.ProductTime
        ' A stored time before the calendar's MinDate is replaced by the fixed fallback at
        ' midnight, so the calendar gets a date it accepts.
        If DateSelectedDate < Me.MonthCalendar1.MinDate Then DateSelectedDate = New Date(2000, 1, 1)
        DisplaySeletedDateTime(DateSelectedDate)
        blnUpdatingData = False
    End Sub

    Private Sub UpdateDatabase()
        ' If data has changed, update database
        If blnDataChanged = True Then
            ' The date part comes from the calendar selection and the time part from the picker;
            ' the picker's own date is ignored.
            ParentProduct.ProductTime = New Date(Me.MonthCalendar1.SelectionStart.Year, Me.MonthCalendar1.SelectionStart.Month, Me.MonthCalendar1.SelectionStart.Day, DateTimePicker1.Value.Hour, DateTimePicker1.Value.Minute, DateTimePicker1.Value.Second)
            blnDataChanged = False
        End If
    End Sub

    Public Sub SaveFormData()

        ' Validate runs first so a pending edit in the focused control can raise its change event
        ' before the flag is tested.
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

    Private Sub MonthCalendar1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        If blnUpdatingData = False Then
            SetSeletedDateTime(Me.MonthCalendar1.SelectionStart.Year, Me.MonthCalendar1.SelectionStart.Month, Me.MonthCalendar1.SelectionStart.Day, DateTimePicker1.Value.Hour, DateTimePicker1.Value.Minute, DateTimePicker1.Value.Second)

            blnDataChanged = True
        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If blnUpdatingData = False Then
            SetSeletedDateTime(Me.MonthCalendar1.SelectionStart.Year, Me.MonthCalendar1.SelectionStart.Month, Me.MonthCalendar1.SelectionStart.Day, DateTimePicker1.Value.Hour, DateTimePicker1.Value.Minute, DateTimePicker1.Value.Second)
            blnDataChanged = True
        End If
    End Sub

    ''' <summary>
    ''' Day below 1 becomes 1, month outside 1 to 12 becomes 1, and a day past the month's end is
    ''' cut to its last day, e.g. month 2, day 31 in a non-leap year gives 28. Hour, minute and
    ''' second pass through unchecked.
    ''' </summary>
    Private Sub SetSeletedDateTime(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, ByVal Hour As Integer, ByVal Minute As Integer, ByVal Second As Integer)
        If Day < 1 Then Day = 1
        If Month < 1 OrElse Month > 12 Then Month = 1
        Dim DaysInMonth As Integer = System.DateTime.DaysInMonth(Year, Month)
        If Day > DaysInMonth Then Day = DaysInMonth

        DisplaySeletedDateTime(New Date(Year, Month, Day, Hour, Minute, Second))
    End Sub

    Private Sub DisplaySeletedDateTime(ByVal dateSelectedDate As Date)
        ' Mono's SetDate raises DateChanged even for the date already shown, whose handler calls
        ' back here; only a new date is set.
        If MonthCalendar1.SelectionStart.Date <> dateSelectedDate.Date Then MonthCalendar1.SetDate(dateSelectedDate)
        DateTimePicker1.Value = dateSelectedDate
        txtSelectedDateTime.Text = dateSelectedDate.ToString("dddd, d MMMM yyy h:mm:ss tt")
    End Sub

    Private Sub btnReceiveProductTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiveProductTime.Click
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.ReceiveTimeFromProduct)
    End Sub

    Private Sub btnSendProductTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendProductTime.Click
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.SendTimeToProduct)
    End Sub
End Class
