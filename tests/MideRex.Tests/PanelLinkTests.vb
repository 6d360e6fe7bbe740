Imports System.Linq

''' <summary>
''' The panel link: each job started from a product page of the program's main form, through
''' frmMain, pageUDLoad, ModemComms and clsPacket, against the panel stand-in.
''' </summary>
Public Class PanelLinkTests
    Implements IDisposable

    ''' <summary>
    ''' Open adds clients of this model at version 21 and of any other model at version 25; 21 is
    ''' the version from which a non-cellular Medi-Link shows the Events History page that the
    ''' events test opens.
    ''' </summary>
    Private Const MEDI_LINK As LorroTix.ProductModels = LorroTix.ProductModels.ZensavioMedicalAlarmAdemcoV4
    ''' <summary>
    ''' Set by Open, or directly by a test that needs no panel; Dispose closes it only when a test
    ''' opened it.
    ''' </summary>
    Private frm As frmMain
    ''' <summary>
    ''' Records the dialogs raised during a test, so a test can check their titles, as the missing
    ''' phone number test does.
    ''' </summary>
    Private ReadOnly Answers As Dialogs

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts on a fresh database with its
    ''' own dialog recorder and the short fax defeat timings.
    ''' </summary>
    Public Sub New()
        TestSupport.FreshDatabase()
        Answers = New Dialogs
        ' Short fax defeat waits: the first call rings 2 seconds, the redial follows 1 second later.
        Global.MideRex.My.MySettings.Default.FaxDefeatRingTime = 2000
        Global.MideRex.My.MySettings.Default.FaxDefeatRedialTime = 1000
        Global.MideRex.My.MySettings.Default.Save()   ' kept over the main form's first start
    End Sub

    ''' <summary>
    ''' Closes the main form before disposing the dialog recorder, so dialogs raised while the form
    ''' closes are still recorded.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If frm IsNot Nothing Then
            frm.Close()
            frm.Dispose()
        End If
        Answers.Dispose()
    End Sub

    ''' <summary>
    ''' The phone is written into AlarmPhone even when empty; an empty number is what makes a modem
    ''' job stop with No Phone Number.
    ''' </summary>
    Private Function AddClient(model As LorroTix.ProductModels, version As Integer, Optional phone As String = "") As clsCustomer
        Dim Customer As clsCustomer = TestSupport.AddClient(model, version)
        clsDatabase.ExecuteSQLStatement("UPDATE tblCustomer SET AlarmPhone = '" & phone & "' WHERE CustomerID = " & Customer.CustomerID)
        Return Customer
    End Function

    ''' <summary>
    ''' Adds a client, starts a panel stand-in of the same product and opens the client's product
    ''' pages on the main form.
    ''' </summary>
    Private Function Open(model As LorroTix.ProductModels, phone As String, options As String, ParamArray memory() As String) As PanelSupport
        Dim Version As Integer = If(model = MEDI_LINK, 21, 25)
        AddClient(model, Version, phone)
        Dim Panel As New PanelSupport(model, Version, options, memory)
        frm = PanelSupport.OpenProductPages()
        Return Panel
    End Function

    ''' <summary>
    ''' Asserts that the query ran, then returns the first column of the first row as text; with no
    ''' rows, Rows(0) throws.
    ''' </summary>
    Private Function ReadField(strSQL As String) As String
        Dim dtb As New DataTable
        Assert.True(clsDatabase.FillDataTable(dtb, strSQL))
        Return dtb.Rows(0)(0).ToString()
    End Function

    Private Function Account() As String
        Return ReadField("SELECT ClientAccountNumber FROM tblMedicalAlarmV4Phone WHERE CustomerID = " & cCustomer.CustomerID)
    End Function

    ''' <summary>
    ''' Presses a button of the product page and, unless the link is already up, picks the link.
    ''' </summary>
    Private Sub StartJob(button As Button, Optional link As String = Nothing)
        ' Jobs started while a call is still up pass no link, so the open call is reused rather
        ' than a second link being picked.
        button.PerformClick()
        If link IsNot Nothing Then PanelSupport.ChooseLink(frm, link)
    End Sub

    Private Function Buttons() As pageProductDetails3
        Return PanelSupport.ShowPage(Of pageProductDetails3)(frm)
    End Function

    <Fact>
    Public Sub ReceiveOptionsDirectDecodesThePanelMemory()
        ' The four bytes stored at 003C come back as account number 5678.
        Using Panel = Open(MEDI_LINK, "", "--direct", "eeprom 003C: 35 36 37 38")
            StartJob(Buttons.btnReceiveOptions, "Direct Connect")
            Assert.True(PanelSupport.WaitForTransfer(frm, 60000))
            Assert.Equal("5678", Account())
            ' After a direct transfer the transfer page has closed and no baud rate is shown.
            Assert.Null(PanelSupport.TransferPage(frm))
            Assert.Equal("", frm.lblStatusBaudRate.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SendOptionsByFaxDefeatDialThenReceiveGivesTheSameValues()
        Using Panel = Open(MEDI_LINK, "5551234", "--fax-defeat")
            clsDatabase.ExecuteSQLStatement("UPDATE tblMedicalAlarmV4Phone SET ClientAccountNumber = '4321' WHERE CustomerID = " & cCustomer.CustomerID)
            StartJob(Buttons.btnSendOptions, "Fax Defeat Dial")
            Assert.True(PanelSupport.WaitForTransfer(frm, 60000))
            ' With the 2-second ring set in the constructor, the first call rings unanswered
            ' before the redial.
            Assert.Contains("ringing, not answered", Panel.Output)
            ' The account 4321 appears as 34 33 32 31 after 12 other bytes from 0030, that is at
            ' 0030 + 12 = 003C, where the receive test reads it.
            Assert.Matches("eeprom 0030: ([0-9A-F]{2} ){12}34 33 32 31", Panel.Memory)

            ' The stored account is overwritten first, so 4321 can only come back from the panel.
            clsDatabase.ExecuteSQLStatement("UPDATE tblMedicalAlarmV4Phone SET ClientAccountNumber = '1111' WHERE CustomerID = " & cCustomer.CustomerID)
            StartJob(Buttons.btnReceiveOptions)
            Assert.True(PanelSupport.WaitForTransfer(frm, 60000))
            Assert.Equal("4321", Account())
        End Using
    End Sub

    <Fact>
    Public Sub ReceiveEventsHistoryDirectDecodesTheEventsSpace()
        ' This record is asserted below as year 24, month 3, day 12 and type 5, taken from bytes
        ' 18, 03, 0C and the seventh byte 05.
        Using Panel = Open(MEDI_LINK, "", "--direct", "events 0000: 18 03 0C 08 0F 00 05 01 01 00")
            StartJob(PanelSupport.ShowPage(Of pageMedicalAlarmV4EventHistory)(frm, "EventsHistory").btnReceiveProductTime, "Direct Connect")
            Assert.True(PanelSupport.WaitForTransfer(frm, 60000))
            Dim dtb As New DataTable
            Assert.True(clsDatabase.FillDataTable(dtb, "SELECT EventHistoryYear, EventHistoryMonth, EventHistoryDay, EventHistoryType FROM tblMedicalAlarmV4EventHistory WHERE EventHistoryNumber = 1 AND CustomerID = " & cCustomer.CustomerID))
            Assert.Equal({24, 3, 12, 5}, dtb.Rows(0).ItemArray.Select(Function(v) CInt(v)))
        End Using
    End Sub

    <Fact>
    Public Sub SendTimeThenReceiveTimeByDialGivesTheTimeBack()
        Using Panel = Open(MEDI_LINK, "5551234", "")
            Dim Product = CType(PanelSupport.Product(frm), clsMedicalAlarmV4)
            Dim TimePage = PanelSupport.ShowPage(Of pageMedicalAlarmV4Time)(frm, "Time")
            TimePage.MonthCalendar1.SetDate(New Date(2024, 3, 12))
            TimePage.DateTimePicker1.Value = New Date(2024, 3, 12, 8, 15, 0)
            StartJob(TimePage.btnSendProductTime, "Fax Defeat Dial")
            Assert.True(PanelSupport.WaitForTransfer(frm, 60000))
            Assert.Contains("time set to 2024-03-12 08:15:00", Panel.Output)

            ' The time is cleared so that the value checked below can only come from the receive.
            Product.ProductTime = Date.MinValue
            StartJob(PanelSupport.ShowPage(Of pageMedicalAlarmV4Time)(frm, "Time").btnReceiveProductTime)
            Assert.True(PanelSupport.WaitForTransfer(frm, 60000))
            ' The one-minute upper bound allows for the panel's clock running on between the send
            ' and the receive.
            Assert.InRange(Product.ProductTime, New Date(2024, 3, 12, 8, 15, 0), New Date(2024, 3, 12, 8, 16, 0))
        End Using
    End Sub

    <Fact>
    Public Sub SmartHouseControlReachesThePanel()
        ' A model other than Medi-Link, so Open adds it at version 25.
        Using Panel = Open(LorroTix.ProductModels.MediAlarm3Ademco, "5551234", "")
            PanelSupport.ShowPage(Of pageSmartHouseControl)(frm, "SmartHouseControl").btnDisarm.PerformClick()
            Assert.True(PanelSupport.WaitForTransfer(frm, 60000))
            Assert.Matches("SmartHouse control .*07", Panel.Output)
        End Using
    End Sub

    <Fact>
    Public Sub HangUpEndsTheCall()
        Using Panel = Open(MEDI_LINK, "5551234", "")
            StartJob(Buttons.btnReceiveOptions, "Fax Defeat Dial")
            Assert.True(PanelSupport.WaitForTransfer(frm, 60000))
            ' A dialled call stays up after the transfer, at 19200 baud, until it is hung up.
            Assert.True(cCustomer.Connected)
            Assert.Equal("19200", frm.lblStatusBaudRate.Text)
            Assert.StartsWith(" Connected for", frm.lblStatusText.Text)

            Buttons.btnHangUp.PerformClick()
            ' The hang-up finishes on its own, so the test polls for up to 20 seconds until the
            ' transfer page has gone.
            Assert.True(PanelSupport.WaitUntil(Function() PanelSupport.TransferPage(frm) Is Nothing, 20000))
            Assert.False(cCustomer.Connected)
            ' The panel logs its hang-up before the modem gets ATH0.
            Assert.Matches("Panel: hang up(.|\n)*Modem <- ATH0", Panel.Output)
            Assert.Equal(" Not Connected", frm.lblStatusText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ModemTransferWithoutPhoneNumberStops()
        Using Panel = Open(MEDI_LINK, "", "")
            StartJob(Buttons.btnReceiveOptions, "Fax Defeat Dial")
            Assert.Equal({"No Phone Number"}, Answers.Titles)
            Assert.Null(PanelSupport.TransferPage(frm))
            Assert.DoesNotContain("Port opened", Panel.Output)
        End Using
    End Sub

    <Fact>
    Public Sub PanelStoppedMidTransferEndsInProductNotCommunicating()
        Using Panel = Open(MEDI_LINK, "", "--direct")
            StartJob(Buttons.btnReceiveOptions, "Direct Connect")
            Assert.True(PanelSupport.WaitUntil(Function() Panel.Output.Contains("Panel <- 10"), 10000))
            Panel.Stop()
            Assert.True(PanelSupport.WaitUntil(Function() PanelSupport.TransferPage(frm).lblStatusBar.Text = "ERROR: Product not communicating.", 20000))
        End Using
    End Sub

    <Fact>
    Public Sub CommPortMenuListsThePanelPort()
        Using Panel = Open(MEDI_LINK, "", "--direct")
            ' The port list is filled when the menu drops down, so it is opened before the items
            ' are read.
            frm.mnuCommport.ShowDropDown()
            Application.DoEvents()
            Assert.Contains(Panel.PortName, frm.mnuSerialPortcboCommPort.Items.Cast(Of String)())
            Assert.Equal(Panel.PortName, frm.StatusBarComPort.Text)
            frm.mnuCommport.HideDropDown()
        End Using
    End Sub

    <Fact>
    Public Sub HangUpWithoutALinkLeavesTheProductPages()
        ' No panel and no link here, so HangUp runs with nothing to end, and the product pages
        ' must stay shown.
        AddClient(MEDI_LINK, 21)
        frm = PanelSupport.OpenProductPages()
        CType(PanelSupport.Product(frm), clsMedicalAlarmV4).HangUp()
        Assert.NotNull(Buttons())
        Assert.Null(PanelSupport.TransferPage(frm))
    End Sub

    <Fact>
    Public Sub PolledReplyKeepsItsLastElement()
        ' 63 [type 3][size 2][11 22][33 44], CRC low byte first.
        Dim bytFrame As New List(Of Byte) From {2, 6, &H63, 3, 2, &H11, &H22, &H33, &H44}
        ' The CRC covers the whole frame, the leading 2 and 6 included, and is appended low byte
        ' first.
        Dim intCRC As Integer = CRC.Crc16Reverse(bytFrame.ToArray())
        bytFrame.AddRange({CByte(intCRC And &HFF), CByte(intCRC >> 8)})
        Dim Reply As New clsPacket
        Assert.True(Reply.PacketReceiving(bytFrame.ToArray()))
        Assert.True(Reply.PacketValid(0))
        Dim Elements As New List(Of Byte())
        ' The count returned is the number of elements read; the second, 33 44, is the last one in
        ' the frame and must not be dropped.
        Assert.Equal(2, Reply.AddStructuredDataToList(Elements))
        Assert.Equal({CByte(&H33), CByte(&H44)}, Elements(1))
    End Sub

End Class
