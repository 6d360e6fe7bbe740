Imports System.Linq
Imports System.Reflection

''' <summary>
''' The Medi-Link family (clsMedicalAlarmV4) and its pages, driven as frmMain drives them.
''' </summary>
Public Class MedicalAlarmV4Tests

    Private Shared ReadOnly OptionTables As String() = {"tblMedicalAlarmV4", "tblMedicalAlarmV4Phone", "tblMedicalAlarmV4Radio",
        "tblMedicalAlarmV4Preferences", "tblMedicalAlarmV4Timers", "tblMedicalAlarmV4Events", "tblMedicalAlarmV4DaylightSaving",
        "tblMedicalAlarmV4Server", "tblMedicalAlarmV4Cellular"}

    Private Function ReadRow(table As String) As DataRow
        Dim dtb As New DataTable
        clsDatabase.FillDataTable(dtb, "SELECT * FROM " & table & " WHERE CustomerID = " & cCustomer.CustomerID)
        Return If(dtb.Rows.Count = 0, Nothing, dtb.Rows(0))
    End Function

    ''' <summary>
    ''' Gives every column of the option tables a value of its own, one the pages could hold.
    ''' </summary>
    Private Sub FillOptionTables(rnd As Random, radioCodeLength As Integer)
        For Each table In OptionTables
            Dim dtb As New DataTable
            clsDatabase.FillDataTable(dtb, "SELECT * FROM " & table & " WHERE CustomerID = " & cCustomer.CustomerID)
            If dtb.Rows.Count = 0 Then Continue For
            Dim row = dtb.Rows(0)
            For Each col As DataColumn In dtb.Columns
                Dim name = col.ColumnName
                If name = "CustomerID" Then Continue For
                If col.DataType Is GetType(Boolean) Then
                    row(col) = rnd.Next(2) = 1
                ElseIf col.DataType Is GetType(String) Then
                    If name.EndsWith("IDCode") Then
                        row(col) = rnd.Next(&H1000, &HFFFF).ToString("X4") & If(radioCodeLength = 8, rnd.Next(&H1000, &HFFFF).ToString("X4"), "")
                    Else
                        Dim len = If(name = "ClientAccountNumber", 12, If(name = "CellularAPN", 20, 30))
                        row(col) = String.Concat(Enumerable.Range(0, rnd.Next(3, len + 1)).Select(Function(i) "0123456789*#"(rnd.Next(12))))
                    End If
                ElseIf name = "SystemLineBalance" Then
                    row(col) = If(rnd.Next(2) = 0, rnd.Next(128), 1000 + rnd.Next(128))
                ElseIf name.EndsWith("Month") Then
                    row(col) = rnd.Next(1, 13)
                ElseIf name.EndsWith("PortNumber") Then
                    row(col) = rnd.Next(65536)
                Else
                    row(col) = rnd.Next(1, 255)
                End If
            Next
            clsDatabase.UpdateDatabaseTable(dtb, "SELECT * FROM " & table & " WHERE CustomerID = " & cCustomer.CustomerID, clsDatabase.SQLCommands.Update)
        Next
    End Sub

    Private Function Snapshot() As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        For Each table In OptionTables
            Dim row = ReadRow(table)
            If row Is Nothing Then Continue For
            For Each col As DataColumn In row.Table.Columns
                values(table & "." & col.ColumnName) = row(col).ToString
            Next
        Next
        Return values
    End Function

    ''' <summary>
    ''' Adds a client of this model and version. LorroTix.getProductClass has no class for the
    ''' Expand models, so TestSupport.AddClient adds the client as a plain model, and its product
    ''' rows are then made again for this model.
    ''' </summary>
    Private Function AddClient(model As LorroTix.ProductModels, version As Integer) As clsMedicalAlarmV4
        Dim product As New clsMedicalAlarmV4
        TestSupport.AddClient(LorroTix.ProductModels.ZensavioMedicalAlarmAdemcoV4, version)
        product.DeleteProductDetails(cCustomer)
        cCustomer.ProductModel = model
        clsDatabase.ExecuteSQLStatement("UPDATE tblCustomer SET LorroTixID = " & CInt(model) & ", CurrentProductIDDetails = " & CInt(model) & " WHERE CustomerID = " & cCustomer.CustomerID)
        product.AddProductDetails(cCustomer)
        Return product
    End Function

    ''' <summary>
    ''' Shows the product's pages on a form, as frmMain does with the control getProductDetailsDisplay
    ''' returns.
    ''' </summary>
    Private Function ShowPages(product As clsMedicalAlarmV4) As pageProductDetails3
        product.ResetProductOptionsChanged()
        Dim frm As New Form With {.Size = New Drawing.Size(1100, 800)}
        Dim display = product.getProductDetailsDisplay(LorroTix.PagesToShow.FirstPage)
        display.Dock = DockStyle.Fill
        frm.Controls.Add(display)
        frm.Show()
        Application.DoEvents()
        Return DirectCast(display, pageProductDetails3)
    End Function

    ''' <summary>
    ''' Shows the page of this node key and returns it.
    ''' </summary>
    Private Function OpenPage(host As pageProductDetails3, key As String) As Control
        host.SelectedPage = key
        Application.DoEvents()
        Assert.Equal(key, host.TreeView1.SelectedNode.Name)
        Return DirectCast(host.TreeView1.SelectedNode.Tag, Control)
    End Function

    Private Sub ClosePages(product As clsMedicalAlarmV4, host As pageProductDetails3)
        Dim frm = host.FindForm()
        product.CloseProductPages()
        product.CloseProductForms()
        frm.Dispose()
    End Sub

    Private Shared Function PageKeys() As List(Of String)
        Dim keys As New List(Of String) From {"RadioDevices", "InputOutput", "Preferences", "Events", "System", "DaylightSaving", "Timers", "Melody", "Time"}
        If clsMedicalAlarmV4.IsCellular(cCustomer.ProductModel) Then
            keys.AddRange({"ClientPhoneServer", "Cellular", "Report"})
        Else
            keys.Add("PhoneReports")
        End If
        If cCustomer.Version >= If(clsMedicalAlarmV4.IsCellular(cCustomer.ProductModel), 19, 21) Then keys.Add("EventsHistory")
        Return keys
    End Function

    <Theory>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmAdemcoV4, 20)>
    <InlineData(LorroTix.ProductModels.MelnoLixMedicalAlarmContactIDV4, 22)>
    <InlineData(LorroTix.ProductModels.PrirenoMedicalAlarm2WayAdemcoV4, 21)>
    <InlineData(LorroTix.ProductModels.MelnoLixMedicalAlarmBritishDTMFV4, 21)>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandV4, 16)>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandContactIDV4, 24)>
    Public Sub EveryPageOpens(model As LorroTix.ProductModels, version As Integer)
        TestSupport.FreshDatabase()
        Using dlg As New Dialogs
            Dim product = AddClient(model, version)
            Dim host = ShowPages(product)
            For Each key In PageKeys()
                Assert.True(OpenPage(host, key).Visible, key)
            Next
            Assert.IsType(If(PageKeys.Contains("EventsHistory"), GetType(pageMedicalAlarmV4TimersV2_1), GetType(pageMedicalAlarmV4Timers)), OpenPage(host, "Timers"))
            ClosePages(product, host)
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' Gives a box a new value and leaves it for the page tree, as the user does.
    ''' </summary>
    Private Sub Enter(box As Control, value As String)
        box.Focus()
        box.Text = value
        LeaveBox(box)
    End Sub

    Private Sub Choose(box As Control, value As Integer)
        box.Focus()
        Dim cbo = DirectCast(box, ComboBox)
        If cbo.DataSource Is Nothing Then ListItems.FindComboItem(cbo, value) Else cbo.SelectedValue = value
        LeaveBox(box)
    End Sub

    Private Sub LeaveBox(box As Control)
        box.FindForm().Controls.OfType(Of pageProductDetails3).Single().TreeView1.Focus()
        Application.DoEvents()
    End Sub

    Private Shared Function Find(page As Control, name As String) As Control
        Return page.Controls.Find(name, True).Single()
    End Function

    ''' <summary>
    ''' Edits on the Timers page (with weeks and away mode from version 21, cellular 19) and on the
    ''' Melody page are kept over closing and reopening the pages; Default Values then puts the
    ''' defaults back on both, and the defaults can be sent.
    ''' </summary>
    <Theory>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmContactIDV4, 22)>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandV4, 18)>
    Public Sub EditsAreKept_AndDefaultValuesResets(model As LorroTix.ProductModels, version As Integer)
        TestSupport.FreshDatabase()
        Using dlg As New Dialogs("Yes")
            Dim product = AddClient(model, version)
            ' An input stored with a value that its list lacks is kept when the page saves.
            clsDatabase.ExecuteSQLStatement("UPDATE tblMedicalAlarmV4 SET Input1 = 99 WHERE CustomerID = " & cCustomer.CustomerID)
            Dim host = ShowPages(product)
            Choose(Find(OpenPage(host, "InputOutput"), "cboInput2"), 16)
            If clsMedicalAlarmV4.IsCellular(model) Then Choose(Find(OpenPage(host, "System"), "cboRadioRepeater"), 1)
            Dim timers = OpenPage(host, "Timers")
            Dim withWeeks = TypeOf timers Is pageMedicalAlarmV4TimersV2_1
            Choose(Find(timers, "cboTimersSystemCall2Day"), 2)
            If withWeeks Then
                Choose(Find(timers, "cboTimersSystemCall2Weeks"), 3)
                Choose(Find(timers, "cboTimersSystemAwayMode"), 1)
            End If
            Enter(Find(OpenPage(host, "Melody"), "txtMelodyDoorbell2Tune"), "123*#")
            ClosePages(product, host)
            Assert.Equal(If(withWeeks, 3 * 8 + 2, 2), CInt(ReadRow("tblMedicalAlarmV4Timers")("TimersSystemCall2Day")))
            Assert.Equal({99, 16}, {CInt(ReadRow("tblMedicalAlarmV4")("Input1")), CInt(ReadRow("tblMedicalAlarmV4")("Input2"))})
            Assert.Equal(If(clsMedicalAlarmV4.IsCellular(model), 1, 0), CInt(ReadRow("tblMedicalAlarmV4")("SystemRadioRepeater")))

            host = ShowPages(product)
            timers = OpenPage(host, "Timers")
            Assert.Equal("Wednesday", Find(timers, "cboTimersSystemCall2Day").Text)
            If withWeeks Then
                Assert.Equal("Every 4 weeks", Find(timers, "cboTimersSystemCall2Weeks").Text)
                Assert.Equal("Enable", Find(timers, "cboTimersSystemAwayMode").Text)
            End If
            Dim melody = OpenPage(host, "Melody")
            Assert.Equal("123*#", Find(melody, "txtMelodyDoorbell2Tune").Text)
            Assert.Empty(dlg.Texts)

            host.btnDefault.PerformClick()
            Application.DoEvents()
            Assert.Single(dlg.Texts)
            Assert.Equal("Monday", Find(timers, "cboTimersSystemCall2Day").Text)
            If withWeeks Then
                Assert.Equal("Every week", Find(timers, "cboTimersSystemCall2Weeks").Text)
                Assert.Equal("Disable", Find(timers, "cboTimersSystemAwayMode").Text)
            End If
            Assert.Equal("", Find(melody, "txtMelodyDoorbell2Tune").Text)
            Assert.Equal("1", Find(OpenPage(host, "System"), "txtSystemReportQuiteTime").Text)
            Assert.NotNull(product.EncodeProductData(cCustomer, LorroTix.ProductDataTypes.ProgramOptionsData))
            ClosePages(product, host)
        End Using
    End Sub

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' What every field of the option pages shows, page by page, on the main form.
    ''' </summary>
    Private Shared Function OptionPagesShow(frm As frmMain) As List(Of String)
        Dim shown As New List(Of String)
        For Each key In PageKeys().Except({"Time", "EventsHistory"})
            Dim page = CType(PanelSupport.ShowPage(Of pageProductDetails3)(frm, key).TreeView1.SelectedNode.Tag, Control)
            For Each c In AllControls(page)
                If TypeOf c Is CheckedListBox Then
                    shown.Add(c.Name & " = " & String.Join(",", CType(c, CheckedListBox).CheckedIndices.Cast(Of Integer)))
                ElseIf TypeOf c Is CheckBox Then
                    shown.Add(c.Name & " = " & CType(c, CheckBox).Checked.ToString)
                ElseIf TypeOf c Is TextBox OrElse TypeOf c Is ComboBox Then
                    shown.Add(c.Name & " = " & c.Text)
                End If
            Next
        Next
        Return shown
    End Function

    ''' <summary>
    ''' Runs the test on the main form's product pages of the client, with a panel of this model,
    ''' version and memory on a direct link, and the dialogs answered.
    ''' </summary>
    Private Shared Sub OnPanel(model As LorroTix.ProductModels, version As Integer, test As Action(Of frmMain, Dialogs), ParamArray memory() As String)
        Using dlg As New Dialogs, panel As New PanelSupport(model, version, "--direct", memory)
            Dim frm = PanelSupport.OpenProductPages()
            Try
                test(frm, dlg)
            Finally
                frm.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Clicks this button of the product pages and runs the transfer it starts over a direct link.
    ''' </summary>
    Private Shared Sub Transfer(frm As frmMain, button As Func(Of pageProductDetails3, Button))
        button(PanelSupport.ShowPage(Of pageProductDetails3)(frm)).PerformClick()
        PanelSupport.ChooseLink(frm, "Direct Connect")
        Assert.True(PanelSupport.WaitForTransfer(frm, 60000))
    End Sub

    ''' <summary>
    ''' Every option is given a value of its own, sent to the panel, set back by Default Values and
    ''' received: every option page shows again what it showed before the send.
    ''' </summary>
    <Theory>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmAdemcoV4, 20)>
    <InlineData(LorroTix.ProductModels.MelnoLixMedicalAlarm2WayContactIDV4, 22)>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandV4, 17)>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandBritishDTMFV4, 24)>
    Public Sub SendThenReceiveOptions_PagesShowWhatWasSent(model As LorroTix.ProductModels, version As Integer)
        TestSupport.FreshDatabase()
        Dim product = AddClient(model, version)
        FillOptionTables(New Random(version), If(clsMedicalAlarmV4.IsTwoWay(model) AndAlso version >= 21, 8, 4))
        ' Options this version does not carry go back to their defaults.
        Dim image = product.EncodeProductData(cCustomer, LorroTix.ProductDataTypes.ProgramOptionsData)
        product.DeleteProductDetails(cCustomer)
        product.AddProductDetails(cCustomer)
        product.DecodeData(cCustomer, LorroTix.ProductDataTypes.ProgramOptionsData, image)
        OnPanel(model, version, Sub(frm, dlg)
                                    Dim sent = OptionPagesShow(frm)
                                    Transfer(frm, Function(bar) bar.btnSendOptions)
                                    PanelSupport.ShowPage(Of pageProductDetails3)(frm).btnDefault.PerformClick()
                                    Application.DoEvents()
                                    Assert.NotEqual(sent, OptionPagesShow(frm))
                                    Transfer(frm, Function(bar) bar.btnReceiveOptions)
                                    Assert.Equal(sent, OptionPagesShow(frm))
                                    Assert.DoesNotContain("General Error", dlg.Titles)
                                End Sub)
    End Sub

    ''' <summary>
    ''' Events loaded into the panel come back on Events History, newest first.
    ''' </summary>
    <Theory>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmContactIDV4, 21)>
    <InlineData(LorroTix.ProductModels.MelnoLixMedicalAlarmCellExpandV4, 19)>
    Public Sub ReceiveEvents_EventsHistoryShowsThePanelEvents(model As LorroTix.ProductModels, version As Integer)
        TestSupport.FreshDatabase()
        AddClient(model, version)
        ' 14 May 2024 10:30:00 alarm of pendant 3 (help), 15 May 2024 08:05:09 automatic test call,
        ' after a record dated 30 February, which is skipped.
        OnPanel(model, version, Sub(frm, dlg)
                                    Transfer(frm, Function(bar) PanelSupport.ShowPage(Of pageMedicalAlarmV4EventHistory)(frm, "EventsHistory").btnReceiveProductTime)
                                    Dim page = PanelSupport.ShowPage(Of pageMedicalAlarmV4EventHistory)(frm, "EventsHistory")
                                    Assert.Equal(New Date(2024, 5, 15, 8, 5, 9).ToString("F"), Find(page, "lblEventTime1").Text)
                                    Assert.Equal("Test Call Auto - Main Unit Unknown", Find(page, "lblEventText1").Text)
                                    Assert.Equal(New Date(2024, 5, 14, 10, 30, 0).ToString("F"), Find(page, "lblEventTime2").Text)
                                    Assert.Equal("Alarm - Radio Pendant 3 Help", Find(page, "lblEventText2").Text)
                                    Assert.Empty(page.Controls.Find("lblEventText3", True))
                                    Assert.Empty(dlg.Texts)
                                End Sub, "events 0000: 18 02 1E 0A 1E 00 02 03 85 00", "events 0010: 18 05 0E 0A 1E 00 02 03 85 00", "events 0020: 18 05 0F 08 05 09 F2 00 00 00")
    End Sub

    ''' <summary>
    ''' The time picked on Set Time &amp; Date is sent to the panel, and Receive Time brings back the
    ''' panel's clock, running on from that time.
    ''' </summary>
    <Fact>
    Public Sub SendTime_ThenReceiveTime_GivesBackTheTimeSent()
        TestSupport.FreshDatabase()
        Dim product = AddClient(LorroTix.ProductModels.PrirenoMedicalAlarmAdemcoV4, 22)
        OnPanel(LorroTix.ProductModels.PrirenoMedicalAlarmAdemcoV4, 22, Sub(frm, dlg)
                                                                          Dim page = PanelSupport.ShowPage(Of pageMedicalAlarmV4Time)(frm, "Time")
                                                                          Dim sent As New Date(2023, 3, 4, 5, 6, 7)
                                                                          page.MonthCalendar1.SetDate(sent)
                                                                          page.DateTimePicker1.Value = sent
                                                                          Transfer(frm, Function(bar) page.btnSendProductTime)
                                                                          Transfer(frm, Function(bar) PanelSupport.ShowPage(Of pageMedicalAlarmV4Time)(frm, "Time").btnReceiveProductTime)
                                                                          Dim back = Date.Parse(PanelSupport.ShowPage(Of pageMedicalAlarmV4Time)(frm, "Time").txtSelectedDateTime.Text)
                                                                          Assert.InRange(back, sent, sent.AddSeconds(30))
                                                                      End Sub)
        ' An unset clock's hour, minute and second past their range read as 0.
        product.DecodeData(cCustomer, LorroTix.ProductDataTypes.ProductTime, New List(Of Byte()) From {New Byte() {24, 5, 17, 24, 60, 60}})
        Assert.Equal(New Date(2024, 5, 17), product.ProductTime)
    End Sub

    ''' <summary>
    ''' Play builds the tune as 8-bit 8000 Hz WAVE data, a note of tempo x 10 ms per digit with a
    ''' 10 ms gap between notes, and hands it to the sound output.
    ''' </summary>
    <Fact>
    Public Sub MelodyPlay_HandsTheTuneToTheSoundOutput()
        TestSupport.FreshDatabase()
        Using dlg As New Dialogs
            Dim product = AddClient(LorroTix.ProductModels.ZensavioMedicalAlarmBritishDTMFV4, 20)
            Dim host = ShowPages(product)
            Dim melody = OpenPage(host, "Melody")
            Enter(Find(melody, "txtMelodyDoorbell3Tune"), "12*3#5")
            Enter(Find(melody, "txtMelodyDoorbell3Tempo"), "25")
            DirectCast(Find(melody, "btnPlayMelody3"), Button).PerformClick()
            Dim player = CType(Global.MideRex.My.MyProject.Computer.Audio.GetType().GetField("m_Player", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Global.MideRex.My.MyProject.Computer.Audio), Media.SoundPlayer)
            Dim wave = DirectCast(player.Stream, IO.MemoryStream).ToArray()
            Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(wave, 0, 4))
            Assert.Equal("WAVE", Text.Encoding.ASCII.GetString(wave, 8, 4))
            Assert.Equal(44 + 4 * 2000 + 3 * 80, wave.Length)
            ClosePages(product, host)
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

    ''' <summary>
    ''' A tempo out of range and a letter in the system interval get their page's message, and the
    ''' boxes keep their old values.
    ''' </summary>
    <Fact>
    Public Sub BadValues_GetThePagesMessage_AndKeepTheOldValue()
        TestSupport.FreshDatabase()
        Using dlg As New Dialogs
            Dim product = AddClient(LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandContactIDV4, 24)
            Dim host = ShowPages(product)
            Dim tempo = Find(OpenPage(host, "Melody"), "txtMelodyDoorbell1Tempo")
            Enter(tempo, "300")
            Assert.Equal({"The Tempo can be from 0 to 255."}, dlg.Texts)
            Assert.Equal("0", tempo.Text)
            Enter(tempo, "20")
            dlg.Texts.Clear()
            Dim interval = Find(OpenPage(host, "Timers"), "txtTimersSystemInterval")
            Enter(interval, "1a")
            Assert.Equal({"Systen Call interval time cam be from 0 to 255 seconds."}, dlg.Texts)
            Assert.Equal("0", interval.Text)
            dlg.Texts.Clear()
            Dim ringTempo = Find(OpenPage(host, "Melody"), "txtMelodyRingTempo")
            Enter(ringTempo, "300")
            Assert.Equal({"The Tempo can be from 0 to 255."}, dlg.Texts)
            Assert.Equal("0", ringTempo.Text)
            ' A refused poll value goes back to the poll box's own text, not the last box entered.
            Dim report = OpenPage(host, "Report")
            Enter(Find(report, "txtReportMainsFailDelay"), "7")
            Choose(Find(report, "cboReportRS232Tx"), 3)
            Dim poll = Find(report, "txtReportRS232TxPoll")
            Enter(poll, "300")
            Assert.Equal("0", poll.Text)
            ClosePages(product, host)
        End Using
    End Sub

    ''' <summary>
    ''' Each encoder's image, decoded into default rows and encoded again, gives the same bytes; and
    ''' the decoder flags as changed exactly the options whose values it changed (the flag of each
    ''' option is its ProductOption index, with the Week members between the system calls).
    ''' </summary>
    <Theory>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmAdemcoV4, 20, 4)>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarm2WayV4, 22, 8)>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandV4, 12, 4)>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandV4, 14, 4)>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandV4, 16, 4)>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandV4, 17, 4)>
    <InlineData(LorroTix.ProductModels.ZensavioMedicalAlarmCellExpandV4, 24, 4)>
    Public Sub ProgramOptionsComeBackFromTheirBytes(model As LorroTix.ProductModels, version As Integer, radioCodeLength As Integer)
        TestSupport.FreshDatabase()
        Using dlg As New Dialogs
            Dim product = AddClient(model, version)
            FillOptionTables(New Random(version), radioCodeLength)
            Dim sent = DirectCast(product.EncodeProductData(cCustomer, LorroTix.ProductDataTypes.ProgramOptionsData), Byte())
            product.DeleteProductDetails(cCustomer)
            product.AddProductDetails(cCustomer)
            Dim defaults = Snapshot()
            product.DecodeData(cCustomer, LorroTix.ProductDataTypes.ProgramOptionsData, sent)
            Dim decoded = Snapshot()
            Dim columns = decoded.Keys.Select(Function(k) k.Substring(k.IndexOf("."c) + 1)).ToList()
            Dim options = [Enum].GetNames(GetType(clsMedicalAlarmV4.ProductOption)).Where(Function(n) columns.Contains(n))
            Dim flagged = options.Where(Function(n) CheckData.OptionsChanged([Enum].Parse(GetType(clsMedicalAlarmV4.ProductOption), n))).ToList()
            Dim changed = options.Where(Function(n) decoded.Any(Function(kv) kv.Key.EndsWith("." & n) AndAlso kv.Value <> defaults(kv.Key))).ToList()
            Assert.Equal(changed, flagged)
            Assert.Equal(sent, DirectCast(product.EncodeProductData(cCustomer, LorroTix.ProductDataTypes.ProgramOptionsData), Byte()))
            Assert.Empty(dlg.Texts)
        End Using
    End Sub

End Class
