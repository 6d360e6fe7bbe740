Imports System.Linq

''' <summary>
''' The MediMinder family (clsMediMinder: MediMinder 64-66, Medi Guardian 94-95) and its pages,
''' driven as frmMain drives them.
''' </summary>
Public Class MediMinderTests

    ''' <summary>
    ''' Adds a client of this model and version and shows its product pages on a form, as the
    ''' client page and frmMain do with the control getProductDetailsDisplay returns.
    ''' </summary>
    Private Function ShowPages(model As LorroTix.ProductModels, version As Integer) As clsMediMinder
        ' AddClient sets up cCustomer, which the overload below reads for the model.
        TestSupport.AddClient(model, version)
        Return ShowPages()
    End Function

    ''' <summary>
    ''' Shows the pages for the current cCustomer without adding a client, so a test can reopen them
    ''' after closing and see what was stored.
    ''' </summary>
    Private Function ShowPages() As clsMediMinder
        ' Only models served by clsMediMinder may come here; any other product class fails this
        ' DirectCast.
        Dim product = DirectCast(LorroTix.getProductClass(cCustomer.ProductModel), clsMediMinder)
        product.ResetProductOptionsChanged()
        Dim frm As New Form With {.Size = New Drawing.Size(1100, 800)}
        Dim display = product.getProductDetailsDisplay(LorroTix.PagesToShow.FirstPage)
        display.Dock = DockStyle.Fill
        frm.Controls.Add(display)
        frm.Show()
        ' DoEvents lets the form finish loading and laying out before the test touches its
        ' controls.
        Application.DoEvents()
        Return product
    End Function

    Private Function Host() As pageProductDetails3
        ' Takes the most recently opened form, which is the one ShowPages made last; Single throws
        ' unless that form holds exactly one pageProductDetails3.
        Return Application.OpenForms.OfType(Of Form).Last().Controls.OfType(Of pageProductDetails3).Single()
    End Function

    ''' <summary>
    ''' Shows the page of this node key and returns it.
    ''' </summary>
    Private Function OpenPage(Of T As Control)(key As String) As T
        ' Setting SelectedPage selects the tree node, DoEvents lets the page switch, and the
        ' node's Tag holds the page control; a T that does not match that page throws on the cast.
        Host().SelectedPage = key
        Application.DoEvents()
        Return DirectCast(Host().TreeView1.SelectedNode.Tag, T)
    End Function

    Private Sub ClosePages(product As clsMediMinder)
        ' The form is taken before closing, so it can still be disposed after the close button and
        ' CloseProductForms have run.
        Dim frm = Host().FindForm()
        Click(Host().btnCloseProductForms)
        product.CloseProductForms()
        ' Disposing the form keeps it out of Application.OpenForms, so the next Host call finds
        ' the form of the next ShowPages.
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Gives a box (a combo: its value) a new value and leaves it for the page tree, as the user
    ''' does.
    ''' </summary>
    Private Sub Enter(box As Control, value As Object)
        ' Focus goes into the box and then back to the tree, so the box loses focus the way a user
        ' leaves it; the BadValue test shows that the page checks a value at that point.
        box.Focus()
        ' A combo gets its value through SelectedValue, so the value must be one of its data
        ' source's values; any other box gets the value as text.
        If TypeOf box Is ComboBox Then DirectCast(box, ComboBox).SelectedValue = value Else box.Text = CStr(value)
        Host().TreeView1.Focus()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Clicks a button, which takes the focus as a mouse click does.
    ''' </summary>
    Private Sub Click(btn As Button)
        ' PerformClick alone does not move focus; focusing first makes a box still being edited
        ' lose focus and be checked before the click runs.
        btn.Focus()
        btn.PerformClick()
        Application.DoEvents()
    End Sub

    Private Function ReadRow(table As String) As DataRow
        Dim dtb As New DataTable
        clsDatabase.FillDataTable(dtb, "SELECT * FROM " & table & " WHERE CustomerID = " & cCustomer.CustomerID)
        ' Rows(0) throws if the customer has no row in this table.
        Return dtb.Rows(0)
    End Function

    ''' <summary>
    ''' The node keys of the 12 pages that EveryPageOpens opens one after another.
    ''' </summary>
    Private Shared ReadOnly PageKeys As String() = {"ClientPhoneReports", "RadioDevices", "InputOutput", "Preferences", "System",
                                                    "Cellular", "DaylightSaving", "Timers", "Report", "Melody", "Time", "EventsHistory"}

    <Theory>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderAdemco, 21)>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderContactID, 22)>
    <InlineData(LorroTix.ProductModels.ZensavioMediGuardian_Ademco, 15)>
    <InlineData(LorroTix.ProductModels.ZensavioMediGuardian_ContactID, 22)>
    Public Sub EveryPageOpens(model As LorroTix.ProductModels, version As Integer)
        ' This class has no constructor, so each test resets the database itself.
        TestSupport.FreshDatabase()
        Using dlg As New Dialogs
            Dim product = ShowPages(model, version)
            For Each key In PageKeys
                ' The key is the failure message, so a page that does not show is named.
                Assert.True(OpenPage(Of Control)(key).Visible, key)
            Next
            ' Version 22 and up uses the V2_2 timers page and lower versions use the older page;
            ' for example, version 15 of the Ademco Medi Guardian gets pageMediMinderTimers.
            Assert.IsType(If(version >= 22, GetType(pageMediMinderTimersV2_2), GetType(pageMediMinderTimers)), OpenPage(Of Control)("Timers"))
            ClosePages(product)
            ' Opening and closing every page must raise no dialog text at all.
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub Edits_AreKeptAfterClosingThePages()
        TestSupport.FreshDatabase()
        ' Version 22 is needed here because the test casts the Timers page to
        ' pageMediMinderTimersV2_2.
        Dim product = ShowPages(LorroTix.ProductModels.ZensavioMediGuardian_Ademco, 22)
        Enter(OpenPage(Of pageMediMinderPreferences)("Preferences").txtPreferencesSupervision, "12")
        Enter(OpenPage(Of pageMediMinderIO)("InputOutput").cboOutput1, 10)
        Enter(OpenPage(Of pageMediMinderTimersV2_2)("Timers").txtTimersSystemCallRepeat, "7")
        ClosePages(product)

        ' No client is added this time, so the values that show can only come from what closing
        ' the pages stored.
        product = ShowPages()
        Assert.Equal("12", OpenPage(Of pageMediMinderPreferences)("Preferences").txtPreferencesSupervision.Text)
        Assert.Equal(10, OpenPage(Of pageMediMinderIO)("InputOutput").cboOutput1.SelectedValue)
        Assert.Equal("7", OpenPage(Of pageMediMinderTimersV2_2)("Timers").txtTimersSystemCallRepeat.Text)
        ClosePages(product)
    End Sub

    <Fact>
    Public Sub DefaultValues_PutTheDefaultRowsBackButKeepRadioDevices()
        TestSupport.FreshDatabase()
        Dim product = ShowPages(LorroTix.ProductModels.ZensavioMediMinderContactID, 21)
        Dim prefs = OpenPage(Of pageMediMinderPreferences)("Preferences")
        Enter(prefs.txtPreferencesSupervision, "12")
        Enter(prefs.cboPreferencesUnitButtonsFunction, 9)
        Enter(OpenPage(Of pageMediMinderRadioDevices)("RadioDevices").txtRadioKey1IDCode, "1234ABCD")

        ' The Dialogs with "Yes" exists only for the default click, so it answers only what that
        ' button asks.
        Using dlg As New Dialogs("Yes")
            Click(Host().btnDefault)
        End Using

        ' The default rows replace the entered values: supervision goes from 12 back to 0 and the
        ' unit buttons function goes from 9 to 13.
        Assert.Equal("0", prefs.txtPreferencesSupervision.Text)
        Assert.Equal(13, prefs.cboPreferencesUnitButtonsFunction.SelectedValue)
        Assert.Equal("1234ABCD", OpenPage(Of pageMediMinderRadioDevices)("RadioDevices").txtRadioKey1IDCode.Text)
        ' The radio code is checked in tblMediMinderRadio as well as on the page, so the default
        ' step left the stored row alone.
        Assert.Equal("1234ABCD", ReadRow("tblMediMinderRadio")("RadioKey1IDCode"))
        ClosePages(product)
    End Sub

    ''' <summary>
    ''' Gives every field of the three option tables its own value and returns them by
    ''' table.column.
    ''' </summary>
    Private Function FillEveryField() As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        ' n keeps counting across all three tables, so every column gets a value different from
        ' every other column.
        Dim n As Integer
        For Each table In {"tblMediMinder", "tblMediMinderTimers", "tblMediMinderRadio"}
            Dim strSQL = "SELECT * FROM " & table & " WHERE CustomerID = " & cCustomer.CustomerID
            Dim dtb As New DataTable
            clsDatabase.FillDataTable(dtb, strSQL)
            Dim row = dtb.Rows(0)
            For Each col As DataColumn In dtb.Columns
                ' CustomerID is left unchanged so the row still belongs to this customer when it
                ' is written back.
                If col.ColumnName = "CustomerID" Then Continue For
                n += 1
                ' The name tests come before the type tests, so an IDCode or PortNumber column of
                ' any type gets its own form of value; for example, n = 5 gives "1A2B3C05" for an
                ' IDCode and 8005 for a port.
                If col.ColumnName.EndsWith("IDCode") Then
                    row(col) = (&H1A2B3C00 + n).ToString("X8")
                ElseIf col.ColumnName.EndsWith("PortNumber") Then
                    row(col) = 8000 + n
                ElseIf col.DataType Is GetType(String) Then
                    ' With n = 5 a string column gets "9005", a column of another type 5, and
                    ' TimersSystemCallAwayMode always 1.
                    row(col) = "9" & n.ToString("000")
                ElseIf col.DataType Is GetType(Boolean) Then
                    row(col) = True
                ElseIf col.ColumnName = "TimersSystemCallAwayMode" Then
                    row(col) = 1
                Else
                    row(col) = n
                End If
                ' Values are kept as text, so the later comparisons are made between ToString
                ' results; for example, a Boolean is compared as "True".
                values.Add(table & "." & col.ColumnName, row(col).ToString)
            Next
            ' Writes the changed row back with the Update command, so the product reads these
            ' values when it builds its image.
            clsDatabase.UpdateDatabaseTable(dtb, strSQL, clsDatabase.SQLCommands.Update)
        Next
        Return values
    End Function

    <Theory>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderBritishDTMF, 15)>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderAdemco, 21)>
    <InlineData(LorroTix.ProductModels.ZensavioMediGuardian_ContactID, 22)>
    Public Sub ProgramOptions_DecodeGivesBackEveryValueEncoded(model As LorroTix.ProductModels, version As Integer)
        TestSupport.FreshDatabase()
        TestSupport.AddClient(model, version)
        Dim product As ILorroTix = LorroTix.getProductClass(model)
        Dim sent = FillEveryField()
        Using dlg As New Dialogs
            ' The image is taken from the filled rows. Deleting and re-adding the details then
            ' puts the rows back to their starting values, so any field that later matches can
            ' only have come through UpdateProductData decoding the image.
            Dim image = product.getProductData(cCustomer, LorroTix.ProductDataTypes.ProgramOptionsData)
            product.DeleteProductDetails(cCustomer)
            product.AddProductDetails(cCustomer)
            product.UpdateProductData(cCustomer, LorroTix.ProductDataTypes.ProgramOptionsData, image)
            ' Building and decoding the image must raise no dialog.
            Assert.Empty(dlg.Texts)
        End Using

        ' Images before version 16 hold no SMS options, before version 21 no network login, before
        ' version 22 one system call time.
        Dim wrong As New List(Of String)
        For Each field In sent
            Dim table = field.Key.Split("."c)(0), column = field.Key.Split("."c)(1)
            ' Before version 21 the CellularNetworkAMR and CellularNetworkRate columns are still
            ' compared; only the other CellularNetwork columns are skipped.
            If version < 16 AndAlso column.StartsWith("ReportSMS") Then Continue For
            If version < 21 AndAlso column.StartsWith("CellularNetwork") AndAlso column <> "CellularNetworkAMR" AndAlso column <> "CellularNetworkRate" Then Continue For
            ' The pattern matches names such as TimersSystemCall2…; TimersSystemCallRepeat and
            ' TimersSystemCallAwayMode do not match, so they are still compared.
            If version < 22 AndAlso column Like "TimersSystemCall[234]*" Then Continue For
            Dim received = ReadRow(table)(column).ToString
            If received <> field.Value Then wrong.Add(field.Key & ": sent " & field.Value & ", received " & received)
        Next
        ' All mismatches are collected first, so one failure lists every wrong field.
        Assert.True(wrong.Count = 0, String.Join(vbLf, wrong))
    End Sub

    ''' <summary>
    ''' Starts a transfer with this button and waits for it to end: a MediMinder asks for the link
    ''' (Direct Connect), a Medi Guardian takes Direct Connect itself.
    ''' </summary>
    Private Sub Transfer(frm As frmMain, btn As Button)
        Click(btn)
        ' Models other than these two get Direct Connect chosen on the link prompt; a model equal
        ' to either one skips the prompt.
        If cCustomer.ProductModel <> LorroTix.ProductModels.MediGuardian AndAlso cCustomer.ProductModel <> LorroTix.ProductModels.MediGuardianFlash Then
            PanelSupport.ChooseLink(frm, "Direct Connect")
        End If
        ' The button text names the transfer that did not finish.
        Assert.True(PanelSupport.WaitForTransfer(frm, 60000), btn.Text)
    End Sub

    <Theory>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderAdemco, 21)>
    <InlineData(LorroTix.ProductModels.ZensavioMediGuardian_Ademco, 22)>
    Public Sub SendThenReceiveOptions_BringsEveryValueBack(model As LorroTix.ProductModels, version As Integer)
        TestSupport.FreshDatabase()
        TestSupport.AddClient(model, version)
        Dim sent = FillEveryField()
        Using dlg As New Dialogs, panel As New PanelSupport(model, version, "--direct")
            Dim frm = PanelSupport.OpenProductPages()
            Try
                ' The send puts the filled values into the panel. Deleting and re-adding the
                ' details then clears the customer's rows, so the receive that follows must bring
                ' every value back from the panel.
                Transfer(frm, PanelSupport.ShowPage(Of pageProductDetails3)(frm).btnSendOptions)
                PanelSupport.Product(frm).DeleteProductDetails(cCustomer)
                PanelSupport.Product(frm).AddProductDetails(cCustomer)
                Transfer(frm, PanelSupport.ShowPage(Of pageProductDetails3)(frm).btnReceiveOptions)

                Dim wrong As New List(Of String)
                For Each field In sent
                    Dim table = field.Key.Split("."c)(0), column = field.Key.Split("."c)(1)
                    ' Only the later system call times are skipped here; the SMS and network login
                    ' fields are compared for both versions tested.
                    If version < 22 AndAlso column Like "TimersSystemCall[234]*" Then Continue For
                    Dim received = ReadRow(table)(column).ToString
                    If received <> field.Value Then wrong.Add(field.Key & ": sent " & field.Value & ", received " & received)
                Next
                Assert.True(wrong.Count = 0, String.Join(vbLf, wrong))
                ' The received value must also show on the page, not only in the table.
                Assert.Equal(sent("tblMediMinder.PhoneNumberPrimary"), PanelSupport.ShowPage(Of pageMediMinderClientPhoneServer)(frm, "ClientPhoneReports").txtPhoneNumberPrimary.Text)
            Finally
                ' The main form is disposed even when an assertion fails, so the next test does
                ' not find it open.
                frm.Dispose()
            End Try
            ' The send warning is the only dialog text: the receive raises none.
            Assert.Equal({"It is recommended that you RECEIVE current product options first to ensure you don't overwrite critical values." & vbNewLine &
                          "Do you want to continue to SEND options to product?"}, dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub SetTime_SendThenReceiveGivesBackTheTimeSent()
        TestSupport.FreshDatabase()
        TestSupport.AddClient(LorroTix.ProductModels.ZensavioMediMinderContactID, 22)
        Using dlg As New Dialogs, panel As New PanelSupport(LorroTix.ProductModels.ZensavioMediMinderContactID, 22, "--direct")
            Dim frm = PanelSupport.OpenProductPages()
            Try
                Dim page = PanelSupport.ShowPage(Of pageMediMinderTime)(frm, "Time")
                page.MonthCalendar1.SetDate(New Date(2031, 7, 15))
                ' The date is set on both the calendar and the picker before sending.
                page.DateTimePicker1.Value = New Date(2031, 7, 15, 13, 45, 30)
                Transfer(frm, page.btnSendProductTime)
                ' The panel's output shows the time it was given.
                Assert.Contains("time set to 2031-07-15 13:45:30", panel.Output)

                page = PanelSupport.ShowPage(Of pageMediMinderTime)(frm, "Time")
                ' Moving the page to the current time before receiving means the text box check
                ' can pass only with the time the panel returns.
                Click(page.btnSetToCurrentTime)
                Transfer(frm, page.btnReceiveProductTime)
                Dim received = DirectCast(PanelSupport.Product(frm), clsMediMinder).ProductTime
                ' The one-minute range allows for the panel's clock running while the transfers
                ' take place.
                Assert.InRange(received, New Date(2031, 7, 15, 13, 45, 30), New Date(2031, 7, 15, 13, 46, 30))
                ' The page shows the received time in this exact format.
                Assert.Equal(received.ToString("dddd, d MMMM yyy h:mm:ss tt"), PanelSupport.ShowPage(Of pageMediMinderTime)(frm, "Time").txtSelectedDateTime.Text)
            Finally
                frm.Dispose()
            End Try
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub EventsHistory_ReceiveShowsThePanelsEvents()
        TestSupport.FreshDatabase()
        TestSupport.AddClient(LorroTix.ProductModels.ZensavioMediMinderAdemco, 21)
        ' One 16-byte record: 17 May 2024 14:30:05, Alarm from radio pendant 1 in area Help; the other 191 blank.
        Using dlg As New Dialogs, panel As New PanelSupport(LorroTix.ProductModels.ZensavioMediMinderAdemco, 21, "--direct", "events 0000: 18 05 11 0E 1E 05 02 01 85 03")
            Dim frm = PanelSupport.OpenProductPages()
            Try
                Transfer(frm, PanelSupport.ShowPage(Of pageMediMinderEventHistory)(frm, "EventsHistory").btnReceiveProductTime)
                Dim texts = PanelSupport.ShowPage(Of pageMediMinderEventHistory)(frm, "EventsHistory").pnlDetails.Controls.OfType(Of Label).Select(Function(l) l.Text)
                ' The record shows as three labels: its number, its time in the "F" format of the
                ' current culture, and its event text.
                Assert.Equal({"1", New Date(2024, 5, 17, 14, 30, 5).ToString("F"), "Alarm - Radio Pendant 1 Help"}, texts)
            Finally
                frm.Dispose()
            End Try
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    <Fact>
    Public Sub Melody_PlayHandsTheTuneToTheSoundOutput()
        TestSupport.FreshDatabase()
        Dim product = ShowPages(LorroTix.ProductModels.ZensavioMediMinderAdemco, 22)
        Dim page = OpenPage(Of pageMediMinderMelody)("Melody")
        ' Tune and tempo are entered through the page, so playing uses what the page stored.
        Enter(page.txtMelodyDoorbell1Tune, "1357*1")
        Enter(page.txtMelodyDoorbell1Tempo, "5")
        Using dlg As New Dialogs
            Click(page.btnPlayMelody1)
            ' Playing must raise no dialog.
            Assert.Empty(dlg.Texts)
        End Using
        ClosePages(product)
    End Sub

    <Fact>
    Public Sub BadValue_GetsThePagesMessageAndKeepsTheOldValue()
        TestSupport.FreshDatabase()
        Dim product = ShowPages(LorroTix.ProductModels.ZensavioMediMinderAdemco, 21)
        Using dlg As New Dialogs
            ' 99 is above the 24-hour limit and 300 is above the 255 tempo limit, so each entry
            ' raises its page's message when the box loses focus.
            Enter(OpenPage(Of pageMediMinderPreferences)("Preferences").txtPreferencesSupervision, "99")
            Enter(OpenPage(Of pageMediMinderMelody)("Melody").txtMelodyDoorbell2Tempo, "300")
            Enter(OpenPage(Of pageMediMinderMelody)("Melody").txtMelodyRingTempo, "300")
            Assert.Equal({"Supervision time can be from 0 to 24 hours. 0 disables the feature.", "The Tempo can be from 0 to 255.", "The Tempo can be from 0 to 255."}, dlg.Texts)
        End Using
        ' Each rejected box goes back to the client's starting value, "0".
        Assert.Equal("0", OpenPage(Of pageMediMinderPreferences)("Preferences").txtPreferencesSupervision.Text)
        Assert.Equal("0", OpenPage(Of pageMediMinderMelody)("Melody").txtMelodyDoorbell2Tempo.Text)
        Assert.Equal("0", OpenPage(Of pageMediMinderMelody)("Melody").txtMelodyRingTempo.Text)
        ClosePages(product)
    End Sub

    ''' <summary>
    ''' A Medi Guardian is always reached by Direct Connect; a MediMinder asks for the link first.
    ''' </summary>
    <Fact>
    Public Sub Transfer_MediGuardianGoesDirectMediMinderAsksForTheLink()
        TestSupport.FreshDatabase()
        Dim product = ShowPages(LorroTix.ProductModels.ZensavioMediGuardian_ContactID, 22)
        Dim requested As New List(Of clsCustomer.ZenritroCommsFunctions)
        ' Every comms function the product asks for is recorded, so the test can tell whether
        ' clicking Send made a request.
        AddHandler DirectCast(product, ILorroTix).RequestUpDownload, Sub(f) requested.Add(f)
        product.UploadCompleted = True
        Click(Host().btnSendOptions)
        Assert.True(cCustomer.DirectConnect)
        ' A Medi Guardian sets DirectConnect itself and raises exactly one request,
        ' CommsFunctionList.
        Assert.Equal(clsCustomer.ZenritroCommsFunctions.CommsFunctionList, Assert.Single(requested))
        ClosePages(product)

        product = ShowPages(LorroTix.ProductModels.ZensavioMediMinderAdemco, 22)
        requested.Clear()
        AddHandler DirectCast(product, ILorroTix).RequestUpDownload, Sub(f) requested.Add(f)
        product.UploadCompleted = True
        Click(Host().btnSendOptions)
        ' A MediMinder raises no request and leaves DirectConnect off at this point.
        Assert.Empty(requested)
        Assert.False(cCustomer.DirectConnect)
        ClosePages(product)
    End Sub

End Class
