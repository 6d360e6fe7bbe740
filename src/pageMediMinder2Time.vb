Imports System.Drawing.Point

Imports MideRex.clsCustomer.ZenritroCommsFunctions

Public Class pageMediMinder2Time

    Public ParentProduct As clsMediMinder2

    Public Event RequestUpDownLoad(ByVal sender As Object, ByVal Operation As clsCustomer.ZenritroCommsFunctions)
    Private blnUpdatingData As Boolean
    Private blnDataChanged As Boolean

#Region " Constructors "

    Public Sub New(ByVal Parent As clsMediMinder2)
        MyBase.New()

        InitializeComponent()

        ParentProduct = Parent

    End Sub

#End Region

#Region " Manage the form "

    Private Sub pageMediMinder2Time_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RefreshFormData()
    End Sub

    Public Sub RefreshFormData()
        ' While this flag is set, the calendar and picker change handlers ignore the values
        ' written here, so loading from the product does not mark the page as changed.
        blnUpdatingData = True

        'Even if the date of the minder is not set.. many set too low
        Dim dteMinderDate As Date = ParentProduct.ProductTime
        ' MonthCalendar.SetDate rejects dates below MinDate, so a low device time is shown as 1
        ' January 2000 instead.
        If dteMinderDate < MonthCalendar1.MinDate Then
            dteMinderDate = New Date(2000, 1, 1)
        End If

        DisplaySeletedDateTime(dteMinderDate)

        blnUpdatingData = False
    End Sub

    Private Sub UpdateDatabase()
        If blnDataChanged Then
            ' The date comes from the calendar and the time from the picker. Milliseconds are
            ' dropped.
            ParentProduct.ProductTime = New Date(MonthCalendar1.SelectionStart.Year, _
                                                       MonthCalendar1.SelectionStart.Month, _
                                                       MonthCalendar1.SelectionStart.Day, _
                                                       DateTimePicker1.Value.Hour, _
                                                       DateTimePicker1.Value.Minute, _
                                                       DateTimePicker1.Value.Second)

            blnDataChanged = False
        End If

    End Sub

    Public Sub SaveFormData()
        ' Validate commits any edit still pending in the focused control before the changed flag
        ' is tested.
        Validate()
        If blnDataChanged Then UpdateDatabase()
        blnDataChanged = False
    End Sub

#End Region

#Region " Manage the controls "

    Private Sub btnSetToCurrentTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetToCurrentTime.Click
        blnDataChanged = True
        DisplaySeletedDateTime(Date.Now)
    End Sub

    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        If blnUpdatingData = False Then
            SetSeletedDateTime(MonthCalendar1.SelectionStart.Year, _
                           MonthCalendar1.SelectionStart.Month, _
                           MonthCalendar1.SelectionStart.Day, _
                           DateTimePicker1.Value.Hour, _
                           DateTimePicker1.Value.Minute, _
                           DateTimePicker1.Value.Second)

            blnDataChanged = True
        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If blnUpdatingData = False Then
            SetSeletedDateTime(MonthCalendar1.SelectionStart.Year, _
                           MonthCalendar1.SelectionStart.Month, _
                           MonthCalendar1.SelectionStart.Day, _
                           DateTimePicker1.Value.Hour, _
                           DateTimePicker1.Value.Minute, _
                           DateTimePicker1.Value.Second)

            blnDataChanged = True
        End If
    End Sub
#End Region

#Region " Manage the date and time "

    Private Sub SetSeletedDateTime(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer, _
                                   ByVal Hour As Integer, ByVal Minute As Integer, ByVal Second As Integer)


        'Avoid errors if the number is less than minimum day/month
        If Day < 1 Then Day = 1
        ' DateTime.DaysInMonth throws for a month outside 1 to 12, so the month is corrected
        ' before it is called.
        If Month < 1 OrElse Month > 12 Then Month = 1

        'Avoid errors if the date for the day (e.g. 34) is not valid for the month (e.g. July)
        Dim DaysInMonth As Integer = DateTime.DaysInMonth(Year, Month)    'accounts for leap years
        ' An overlong day is clamped to the month's end, e.g. day 31 in February 2012 becomes 29.
        If Day > DaysInMonth Then Day = DaysInMonth


        DisplaySeletedDateTime(New Date(Year, Month, Day, Hour, Minute, Second))

    End Sub

    Private Sub DisplaySeletedDateTime(ByVal dateSelectedDate As Date)

        'Both controls give the date - they should be in synchronisation
        ' Mono's SetDate raises DateChanged even for the date already shown, whose handler calls
        ' back here; only a new date is set.
        If MonthCalendar1.SelectionStart.Date <> dateSelectedDate.Date Then MonthCalendar1.SetDate(dateSelectedDate)
        ' Outside RefreshFormData, setting these values fires the change handlers, which rebuild
        ' the date from both controls.
        DateTimePicker1.Value = dateSelectedDate
        txtSelectedDateTime.Text = dateSelectedDate.ToString("dddd, d MMMM yyy h:mm:ss tt")

    End Sub

#End Region

#Region "Upload the Time/Date"

    'Should bubble up to the class that manages the form. Let those 
    'classes raise an event if the progress bar fails, so there is a centralised response
    Private Sub btnReceiveProductTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiveProductTime.Click
        ' This page does no communication itself. The host that handles RequestUpDownLoad runs the
        ' transfer.
        RaiseEvent RequestUpDownLoad(sender, ReceiveTimeFromProduct)
    End Sub

    Private Sub btnSendProductTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendProductTime.Click
        RaiseEvent RequestUpDownLoad(sender, SendTimeToProduct)
    End Sub

#End Region

End Class
