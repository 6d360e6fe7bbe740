Imports System.Linq

''' <summary>
''' The Medi-Minder Guardian MKII family (clsMediMinder2: 92, 93) and its pages, on the program's
''' main form and against the panel stand-in. The helpers serve the 4G family's tests too.
''' </summary>
Public Class MediMinder2Tests
    Implements IDisposable

    ''' <summary>
    ''' The field is Shared so that the 4G family's tests can reach the same main form through these
    ''' Friend helpers. CloseMain resets it.
    ''' </summary>
    Friend Shared frm As frmMain
    Private ReadOnly Answers As Dialogs

    ''' <summary>
    ''' The database is recreated before the Dialogs capture begins, so every test starts with no
    ''' clients.
    ''' </summary>
    Public Sub New()
        TestSupport.FreshDatabase()
        Answers = New Dialogs
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The main form closes before the Dialogs capture ends, so messages raised while closing
        ' are still answered.
        CloseMain()
        Answers.Dispose()
    End Sub

    Friend Shared Sub CloseMain()
        ' CloseMain returns at once when no form is open. Setting frm to Nothing lets a second
        ' call do the same.
        If frm Is Nothing Then Exit Sub
        frm.Close()
        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Adds a client of this model and version and shows its product pages on the main form.
    ''' </summary>
    Friend Shared Sub ShowPages(model As LorroTix.ProductModels, version As Integer)
        ' No fresh database is made here. Tests rely on the constructor having made one.
        TestSupport.AddClient(model, version)
        frm = PanelSupport.OpenProductPages()
    End Sub

    Friend Shared Function Host() As pageProductDetails3
        Return PanelSupport.ShowPage(Of pageProductDetails3)(frm)
    End Function

    ''' <summary>
    ''' Host is looked up again after DoEvents, and the page comes from the selected node's Tag.
    ''' </summary>
    Friend Shared Function OpenPage(key As String) As Control
        Host().SelectedPage = key
        Application.DoEvents()
        Return DirectCast(Host().TreeView1.SelectedNode.Tag, Control)
    End Function

    ''' <summary>
    ''' Clicks Close, which saves the pages, and opens Product Details again.
    ''' </summary>
    Friend Shared Sub ReopenPages()
        ' Close saves the pages, and the menu item reopens them from the database.
        Host().btnCloseProductForms.PerformClick()
        Application.DoEvents()
        frm.mnuClientProductDetails.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Presses a button that talks to the panel and waits for the end (both families are always
    ''' reached by Direct Connect: no link menu).
    ''' </summary>
    Friend Shared Sub Transfer(button As Button)
        button.PerformClick()
        ' The wait is at most 60 seconds, and the test fails if the transfer has not ended by
        ' then.
        Assert.True(PanelSupport.WaitForTransfer(frm, 60000))
    End Sub

    ''' <summary>
    ''' PageKeys lists every page key, and its order is the order in which pages are visited.
    ''' </summary>
    Friend Shared ReadOnly PageKeys As String() = {"ClientPhoneReports", "RadioDevices", "InputOutput", "Preferences", "System",
                                                   "Cellular", "DaylightSaving", "Timers", "Report", "Melody", "Time", "EventsHistory"}

    ''' <summary>
    ''' The first ten keys are the option pages. Time and EventsHistory are left out.
    ''' </summary>
    Private Shared ReadOnly OptionPages As String() = PageKeys.Take(10).ToArray()

    ''' <summary>
    ''' Gives a box, list or tick a new value and leaves it with Tab, as the user does.
    ''' </summary>
    Friend Shared Sub Enter(box As Control, value As Object)
        box.Focus()
        If TypeOf box Is ComboBox Then
            DirectCast(box, ComboBox).SelectedIndex = CInt(value)
            ' Setting SelectedIndex in code does not raise SelectionChangeCommitted. The protected
            ' raiser is called by reflection so the page's commit handling runs as it would on a
            ' user's pick.
            GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(box, {EventArgs.Empty})
        ElseIf TypeOf box Is CheckBox Then
            DirectCast(box, CheckBox).Checked = CBool(value)
        Else
            box.Text = CStr(value)
        End If
        ' Tabbing is done from the form rather than the parent, so the focus can leave the box's
        ' container. The box must be on a form, or FindForm returns Nothing.
        box.FindForm().SelectNextControl(box, True, True, True, True)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The k-th value that a text box of this name takes (values differ from box to box).
    ''' </summary>
    Private Shared Function TextFor(name As String, k As Integer) As String
        ' The first rule whose key appears in the name wins, so order matters. For example, k = 7
        ' gives "1A2B3C07" for an IDCode box, and k = 123 gives "0398765423" for a PhoneNumber
        ' box.
        For Each rule In {({"IDCode", "1A2B3C" & (k Mod 100).ToString("D2")}), ({"AccountNumber", "1234"}), ({"PhoneNumber", "03987654" & (k Mod 100).ToString("D2")}),
                          ({"PortNumber", (5000 + k).ToString}), ({"URL", "host" & k & ".test"}), ({"APN", "apn" & k}), ({"User", "user" & k}),
                          ({"Password", "pass" & k}), ({"Band", "B" & k}), ({"Tune", "1234*#" & (k Mod 10)})}
            If name.Contains(rule(0)) Then Return rule(1)
        Next
        ' Other boxes get 3 to 7; k = 9 gives 7.
        Return (3 + k Mod 5).ToString
    End Function

    Private Shared Iterator Function Editable(page As Control) As IEnumerable(Of Control)
        For Each ctl As Control In page.Controls
            ' Editable controls are yielded and never searched inside. Any other control is
            ' searched for children. Hidden or disabled editable controls are neither yielded nor
            ' searched.
            If TypeOf ctl Is ComboBox OrElse TypeOf ctl Is CheckBox OrElse (TypeOf ctl Is TextBox AndAlso Not DirectCast(ctl, TextBox).ReadOnly) Then
                If ctl.Visible AndAlso ctl.Enabled Then Yield ctl
            Else
                For Each child In Editable(ctl)
                    Yield child
                Next
            End If
        Next
    End Function

    ''' <summary>
    ''' Changes every box and list and every other tick of the option pages to another valid value.
    ''' </summary>
    Friend Shared Sub EditAll()
        ' k is not reset between pages, so values differ across all option pages.
        Dim k As Integer
        For Each key In OptionPages
            ' ToList takes the controls first, because an edit can show, hide or enable others.
            For Each ctl In Editable(OpenPage(key)).ToList()
                k += 1
                If TypeOf ctl Is ComboBox Then
                    Dim cbo = DirectCast(ctl, ComboBox)
                    ' The index runs from 1 to at most 3. With 10 items and k = 5 it is 3, and
                    ' with 2 items it is always 1. When that index is already selected, 0 is
                    ' chosen instead, so the value always changes.
                    Dim index = 1 + k Mod Math.Max(1, Math.Min(cbo.Items.Count - 1, 3))
                    If cbo.Items.Count > 1 Then Enter(cbo, If(index = cbo.SelectedIndex, 0, index))
                ElseIf TypeOf ctl Is CheckBox Then
                    ' Only check boxes met at an even k are toggled.
                    If k Mod 2 = 0 Then Enter(ctl, Not DirectCast(ctl, CheckBox).Checked)
                Else
                    Enter(ctl, TextFor(ctl.Name, k))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' What the option pages show, by page and control.
    ''' </summary>
    Friend Shared Function Shown(Optional keys As String() = Nothing) As Dictionary(Of String, String)
        Dim values As New Dictionary(Of String, String)
        For Each key In If(keys, OptionPages)
            For Each ctl In Editable(OpenPage(key))
                ' Keys are "page.control". Only controls visible and enabled at the time of
                ' reading are included.
                values(key & "." & ctl.Name) = If(TypeOf ctl Is CheckBox, DirectCast(ctl, CheckBox).Checked.ToString, ctl.Text)
            Next
        Next
        Return values
    End Function

    ''' <summary>
    ''' The controls that show something else now: the value expected, then the value shown.
    ''' </summary>
    Friend Shared Function Differ(expected As Dictionary(Of String, String), now As Dictionary(Of String, String)) As List(Of String)
        ' An expected control that is missing from now shows as "(hidden)". Controls that appear
        ' only in now are ignored.
        Dim shownNow = Function(key As String) If(now.ContainsKey(key), now(key), "(hidden)")
        Return expected.Where(Function(kv) shownNow(kv.Key) <> kv.Value).Select(Function(kv) kv.Key & ": " & kv.Value & " -> " & shownNow(kv.Key)).ToList()
    End Function

    ''' <summary>
    ''' The rows of the Events History page: time, text and ZENRITRO code of each.
    ''' </summary>
    Friend Shared Function EventRows(page As Control) As List(Of String)
        Dim details = page.Controls.Find("pnlDetails", True)(0)
        ' The number is the text after the 14 characters of "lblEventNumber". It names the time,
        ' text and code labels of that row, and rows keep the panel's control order.
        Return details.Controls.Cast(Of Control).Where(Function(l) l.Name.StartsWith("lblEventNumber")).Select(Function(l) l.Name.Substring(14)).
            Select(Function(n) String.Join(" | ", {"Time", "Text", "ZENRITRO"}.Select(Function(c) details.Controls("lblEvent" & c & n).Text))).ToList()
    End Function

#Region "The jobs, for both families"

    Friend Shared Sub CheckEveryPageOpensWithItsValues(model As LorroTix.ProductModels, version As Integer)
        ' A Dialogs of its own is used, so these helpers also work for the 4G class.
        Using Messages As New Dialogs
            ShowPages(model, version)
            Dim blank As New List(Of String)
            For Each key In PageKeys
                Dim page = OpenPage(key)
                Assert.True(page.Visible, key)
                ' Every list on every page must have a selection once opened.
                blank.AddRange(From cbo In Editable(page).OfType(Of ComboBox)() Where cbo.SelectedIndex < 0 Select cbo.Name)
            Next
            Assert.Empty(blank)
            Assert.Empty(Messages.Titles)
        End Using
    End Sub

    Friend Shared Sub CheckEditsAreKept(model As LorroTix.ProductModels, version As Integer)
        Using Messages As New Dialogs
            ShowPages(model, version)
            Dim fresh = Shown()
            EditAll()
            Dim edited = Shown()
            ReopenPages()
            Assert.Empty(Differ(edited, Shown()))
            ' This second check proves that EditAll changed something, so the first check is not
            ' passing on unchanged values.
            Assert.NotEmpty(Differ(fresh, edited))
            Assert.Empty(Messages.Titles)
        End Using
    End Sub

    Friend Shared Sub CheckDefaultValuesResetsAllButTheRadioDevices(model As LorroTix.ProductModels, version As Integer)
        Using Messages As New Dialogs
            ShowPages(model, version)
            Dim fresh = Shown()
            EditAll()
            ' The radio values are taken after the edits, because Default Values must leave them
            ' as edited.
            Dim radio = Shown({"RadioDevices"})
            Host().btnDefault.PerformClick()
            Dim now = Shown()
            ' Every control outside Radio Devices must be back to its fresh value.
            Assert.Empty(Differ(fresh.Where(Function(kv) Not radio.ContainsKey(kv.Key)).ToDictionary(Function(kv) kv.Key, Function(kv) kv.Value), now))
            Assert.Empty(Differ(radio, now))
            Assert.Equal({"Set to Default Values"}, Messages.Titles)
        End Using
    End Sub

    ''' <summary>
    ''' Every value sent comes back from the panel after the pages were set to their defaults.
    ''' </summary>
    Friend Shared Sub CheckSendThenReceiveOptionsBringsEveryValueBack(model As LorroTix.ProductModels, version As Integer)
        Using Messages As New Dialogs, Panel As New PanelSupport(model, version, "--direct")
            ShowPages(model, version)
            EditAll()
            Dim sent = Shown()
            Transfer(Host().btnSendOptions)
            Host().btnDefault.PerformClick()
            ' Some value must differ after the reset, or receiving would prove nothing.
            Assert.NotEmpty(Differ(sent, Shown()))
            Transfer(Host().btnReceiveOptions)
            Assert.Empty(Differ(sent, Shown()))
            ' The Send step raises the first title and Default Values the second, in that order.
            Assert.Equal({"Synchronise Options....", "Set to Default Values"}, Messages.Titles)
        End Using
    End Sub

    ''' <summary>
    ''' Shows the Events History page after receiving the events of a panel loaded with these lines.
    ''' </summary>
    Friend Shared Function ReceiveEvents(model As LorroTix.ProductModels, version As Integer, events As String()) As List(Of String)
        ' The panel is started with these event lines. The page's receive button is named
        ' btnReceiveProductTime even on Events History.
        Using Panel As New PanelSupport(model, version, "--direct", events)
            ShowPages(model, version)
            Transfer(DirectCast(OpenPage("EventsHistory").Controls.Find("btnReceiveProductTime", True)(0), Button))
            ' The rows are read before the Using block disposes the panel.
            Return EventRows(OpenPage("EventsHistory"))
        End Using
    End Function

    Friend Shared Sub CheckSendTimeThenReceiveTimeGivesTheTimeBack(model As LorroTix.ProductModels, version As Integer)
        Using Panel As New PanelSupport(model, version, "--direct")
            ShowPages(model, version)
            Dim page = OpenPage("Time")
            ' The calendar gives the date and the picker the time of the value sent. The panel
            ' output must show both.
            DirectCast(page.Controls.Find("MonthCalendar1", True)(0), MonthCalendar).SetDate(New Date(2024, 3, 12))
            DirectCast(page.Controls.Find("DateTimePicker1", True)(0), DateTimePicker).Value = New Date(2024, 3, 12, 8, 15, 0)
            Transfer(DirectCast(page.Controls.Find("btnSendProductTime", True)(0), Button))
            Assert.Contains("time set to 2024-03-12 08:15:00", Panel.Output)
            Dim product As Object = PanelSupport.Product(frm)
            ' ProductTime is cleared, and the product is reached by late binding, so only the
            ' receive can set it back.
            product.ProductTime = Date.MinValue
            Transfer(DirectCast(OpenPage("Time").Controls.Find("btnReceiveProductTime", True)(0), Button))
            ' One minute of slack covers the panel clock moving on between send and receive.
            Assert.InRange(CDate(product.ProductTime), New Date(2024, 3, 12, 8, 15, 0), New Date(2024, 3, 12, 8, 16, 0))
        End Using
    End Sub

    Friend Shared Sub CheckMelodyPlayBuildsTheTune(model As LorroTix.ProductModels, version As Integer)
        Using Messages As New Dialogs
            ShowPages(model, version)
            Dim page = OpenPage("Melody")
            Enter(page.Controls.Find("txtMelodyDoorbell1Tune", True)(0), "1357*1#")
            Enter(page.Controls.Find("txtMelodyDoorbell1Tempo", True)(0), "20")
            DirectCast(page.Controls.Find("btnPlayMelody1", True)(0), Button).PerformClick()
            Application.DoEvents()
            Assert.Empty(Messages.Titles)
        End Using
    End Sub

    ''' <summary>
    ''' A number out of range, a short radio code and an account number of the wrong length each get
    ''' the page's own message (its first line), and the box keeps its old value.
    ''' </summary>
    Friend Shared Function BadValueMessages(model As LorroTix.ProductModels, version As Integer) As IEnumerable(Of String)
        ' The pages are shown before the Dialogs capture starts, so only messages from the three
        ' entries are counted.
        ShowPages(model, version)
        Using Messages As New Dialogs
            ' Each entry holds the page, the box, the bad value and the value the box must keep.
            For Each bad In {({"Preferences", "txtPreferencesSupervision", "99", "0"}), ({"RadioDevices", "txtRadioKey1IDCode", "12A", ""}),
                             ({"ClientPhoneReports", "txtClientAccountNumber", "12", ""})}
                Dim box = OpenPage(bad(0)).Controls.Find(bad(1), True)(0)
                Enter(box, bad(2))
                Assert.Equal(bad(3), box.Text)
            Next
            ' ToList reads the texts before Messages is disposed. Only the first line of each
            ' message, up to the first carriage return, is kept.
            Return Messages.Texts.Select(Function(s) s.Split(ControlChars.Cr)(0)).ToList()
        End Using
    End Function

#End Region

    <Theory>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco, 13)>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID, 14)>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco, 15)>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID, 16)>
    Public Sub EveryPageOpensWithItsValues(model As LorroTix.ProductModels, version As Integer)
        CheckEveryPageOpensWithItsValues(model, version)
    End Sub

    <Theory>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco, 13)>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID, 16)>
    Public Sub EditsAreKept(model As LorroTix.ProductModels, version As Integer)
        CheckEditsAreKept(model, version)
    End Sub

    <Fact>
    Public Sub DefaultValuesResetsAllButTheRadioDevices()
        CheckDefaultValuesResetsAllButTheRadioDevices(LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID, 16)
    End Sub

    <Theory>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco, 13)>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID, 14)>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco, 15)>
    <InlineData(LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID, 16)>
    Public Sub SendThenReceiveOptionsBringsEveryValueBack(model As LorroTix.ProductModels, version As Integer)
        CheckSendThenReceiveOptionsBringsEveryValueBack(model, version)
    End Sub

    ''' <summary>
    ''' Below version 15 the events come from the events space (16 bytes each: year, month, day,
    ''' hour, minutes, seconds, type, identity, area), from 15 as XML text.
    ''' </summary>
    <Fact>
    Public Sub EventsHistoryShowsTheBinaryEventsInTimeOrder()
        ' Binary events carry no code in the third field, so each row ends empty. Rows are listed
        ' oldest first.
        Assert.Equal({"Thu, 16 May 24 09:00:00 | Power Failure - Main Unit Unknown | ",
                      "Fri, 17 May 24 14:30:05 | Alarm - Radio Pendant 1 Help | "},
                     ReceiveEvents(LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco, 14,
                                   {"events 0000: 18 05 11 0E 1E 05 02 01 85 03", "events 0010: 18 05 10 09 00 00 10 00 00 03"}))
    End Sub

    <Fact>
    Public Sub EventsHistoryShowsTheXMLEventsInTimeOrder()
        ' The third field matches each input line's event number. Input lines come newest first,
        ' and rows are shown oldest first.
        Assert.Equal({"Thu, 16 May 24 09:00:00 | Power failure | 2", "Fri, 17 May 24 14:30:05 | Help alarm Key 1 | 1"},
                     ReceiveEvents(LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID, 15,
                                   {"event 1 -> 17-05-24 14:30:05 Help alarm Key 1", "event 2 -> 16-05-24 09:00:00 Power failure"}))
    End Sub

    <Fact>
    Public Sub SendTimeThenReceiveTimeGivesTheTimeBack()
        CheckSendTimeThenReceiveTimeGivesTheTimeBack(LorroTix.ProductModels.ZensavioMediMinderGuardian2_ContactID, 16)
    End Sub

    <Fact>
    Public Sub MelodyPlayBuildsTheTune()
        CheckMelodyPlayBuildsTheTune(LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco, 16)
    End Sub

    <Fact>
    Public Sub BadValueGetsThePagesMessage()
        ' The first lines come in the order the bad values were entered: supervision, radio code,
        ' then account number.
        Assert.Equal({"Supervision time can be from 0 to 24 hours. 0 disables the feature.",
                      "Radio Code must be 8 digits long or blank for no code.",
                      "Client Account Number must be 4 digits."}, BadValueMessages(LorroTix.ProductModels.ZensavioMediMinderGuardian2_Ademco, 16))
    End Sub

End Class
