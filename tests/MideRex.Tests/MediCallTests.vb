Imports System.Linq

''' <summary>
''' The Medi-Call families (clsMediCall: 21, 26, 27; clsMelnoLixMediV1: 32, 33, 34) and their pages,
''' driven as frmMain drives them.
''' </summary>
Public Class MediCallTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own instance of this class in xUnit, so this Dialogs object only holds
    ''' the message box titles raised during one test. The tests check its Titles list at the end,
    ''' either for no messages or for an exact list in order.
    ''' </summary>
    Private ReadOnly Answers As New Dialogs

    ''' <summary>
    ''' xUnit calls Dispose after every test. Disposing Answers ends the message capture for that
    ''' test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Answers.Dispose()
    End Sub

    ''' <summary>
    ''' Adds a client of this model and version to a fresh database and shows its pages.
    ''' </summary>
    Private Function ShowPages(model As LorroTix.ProductModels, version As Integer) As ILorroTix
        ' The database is recreated first, so AddClient always adds the only client and later
        ' reads of cCustomer refer to it.
        TestSupport.FreshDatabase()
        TestSupport.AddClient(model, version)
        ' The second overload takes over once the client exists; getProductClass picks the product
        ' object from the model alone.
        Return ShowPages(LorroTix.getProductClass(model))
    End Function

    ''' <summary>
    ''' Shows the product's pages on a form, as pageClients and frmMain do.
    ''' </summary>
    Private Function ShowPages(product As ILorroTix) As ILorroTix
        product.ResetProductOptionsChanged()
        ' The form is sized so the docked pageProductDetails3 has room to lay out its tree and
        ' pages before any page is opened.
        Dim frm As New Form With {.Size = New Drawing.Size(1100, 800)}
        Dim display = product.getProductDetailsDisplay(LorroTix.PagesToShow.FirstPage)
        display.Dock = DockStyle.Fill
        display.Visible = True
        frm.Controls.Add(display)
        frm.Show()
        ' Pumping the message queue lets the form finish showing and laying out before the tests
        ' look for controls on it.
        Application.DoEvents()
        Return product
    End Function

    ''' <summary>
    ''' Shows the page of this node key and returns it.
    ''' </summary>
    Private Function OpenPage(Of T As Control)(key As String) As T
        ' The last open form is the one ShowPages just showed. Single throws unless exactly one
        ' pageProductDetails3 sits directly on that form.
        Dim host = Application.OpenForms.OfType(Of Form).Last().Controls.OfType(Of pageProductDetails3).Single()
        ' Setting SelectedPage selects the tree node for that key. The node's Tag holds the page
        ' control, which is read back after the UI has caught up.
        host.SelectedPage = key
        Application.DoEvents()
        ' DirectCast throws InvalidCastException if the selected node's Tag is not a T.
        Return DirectCast(host.TreeView1.SelectedNode.Tag, T)
    End Function

    ''' <summary>
    ''' The form is taken before anything closes, while it is still the last open form.
    ''' </summary>
    Private Sub ClosePages(product As ILorroTix)
        Dim frm = Application.OpenForms.OfType(Of Form).Last()
        ' The pages are written to the database before their forms close, so edits survive into
        ' the next ShowPages or ReadRow.
        product.UpdateDatabaseFromPages()
        product.CloseProductForms()
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Gives a box a new value and leaves it, as the user does.
    ''' </summary>
    Private Sub Enter(box As Control, value As String)
        ' Focus comes first so that moving on with SelectNextControl makes the box lose focus.
        ' That runs the same leave and validation handling a user's Tab would.
        box.Focus()
        box.Text = value
        ' The arguments move forward, by tab stops, into nested containers and wrapping at the
        ' end. Any control the box's parent holds can take the focus.
        box.Parent.SelectNextControl(box, True, True, True, True)
        ' Any message box raised by the box's validation is shown and answered here, before the
        ' caller checks the box.
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Adds a client of this model and version, with an alarm phone, to a fresh database; the
    ''' fax defeat waits are short (the first call rings 2 seconds, the redial follows 1 second later).
    ''' </summary>
    Private Sub AddClientToCall(model As LorroTix.ProductModels, version As Integer)
        ' The settings are changed before AddClient and the main form start, so the shortened
        ' waits are already in place when the call is placed.
        TestSupport.FreshDatabase()
        Global.MideRex.My.MySettings.Default.FaxDefeatRingTime = 2000
        Global.MideRex.My.MySettings.Default.FaxDefeatRedialTime = 1000
        Global.MideRex.My.MySettings.Default.Save()   ' kept over the main form's first start
        TestSupport.AddClient(model, version)
        ' The phone is set by SQL on the row of the client just added. This relies on cCustomer
        ' pointing at that client after AddClient.
        clsDatabase.ExecuteSQLStatement("UPDATE tblCustomer SET AlarmPhone = '5551234' WHERE CustomerID = " & cCustomer.CustomerID)
    End Sub

    ''' <summary>
    ''' Hangs up the call that the transfers left up, then closes the main form.
    ''' </summary>
    Private Sub HangUp(frm As frmMain)
        ' The hang-up is skipped when no call is up, for example when a transfer failed before
        ' connecting.
        If cCustomer.Connected Then
            PanelSupport.ShowPage(Of pageProductDetails3)(frm).btnHangUp.PerformClick()
            ' The test waits up to 20 seconds for the connection to drop. The assert message names
            ' the step that failed.
            Assert.True(PanelSupport.WaitUntil(Function() Not cCustomer.Connected, 20000), "hang up")
        End If
        ' The main form is disposed even when no hang-up was needed.
        frm.Dispose()
    End Sub

    Private Shared Function TableOf(model As LorroTix.ProductModels) As String
        ' This relies on enum order: every model from MelnoLixSecurityAlarm upward keeps its
        ' options in the second table, and every earlier model in the first.
        Return If(model >= LorroTix.ProductModels.MelnoLixSecurityAlarm, "tblMelnoLixMedi", "tblMediCall")
    End Function

    Private Function ReadRow(table As String) As DataRow
        Dim dtb As New DataTable
        ' CustomerID is joined into the SQL as a number. The query returns the current client's
        ' row only.
        clsDatabase.FillDataTable(dtb, "SELECT * FROM " & table & " WHERE CustomerID = " & cCustomer.CustomerID)
        ' Rows(0) throws IndexOutOfRangeException when the client has no row in this table, so the
        ' client must be added first.
        Return dtb.Rows(0)
    End Function

    ''' <summary>
    ''' Gives every option column of the client's row a value other than its default, one the
    ''' encoder can carry.
    ''' </summary>
    Private Sub SetEveryColumn(table As String)
        ' The current row is read only to get the table's columns in order. The values come from
        ' each column's position and name.
        Dim row = ReadRow(table)
        Dim assignments As New List(Of String)
        Dim k As Integer = 0
        For Each col As DataColumn In row.Table.Columns
            Dim name = col.ColumnName
            ' k counts every column, CustomerID included, before that column is skipped. Each
            ' value therefore depends on the column's position, and no two columns of one kind
            ' share a value.
            k += 1
            If name = "CustomerID" Then Continue For
            Dim value As String
            If col.DataType Is GetType(String) Then
                If name.StartsWith("Phone") Then
                    ' The phone value for the column at position 4 is '04*#98765'.
                    value = "'0" & k.ToString & "*#98765'"
                ElseIf name.Contains("Account") Then
                    ' The two DTMF models take a 12-digit account. Other models take 1000 + k; at
                    ' position 5 that is '1005'.
                    value = If(cCustomer.ProductModel = LorroTix.ProductModels.MediAlarm3BritishDTMF OrElse
                               cCustomer.ProductModel = LorroTix.ProductModels.MelnoLixBritishDTMF, "'123456789012'", "'" & (1000 + k).ToString & "'")
                ElseIf name.EndsWith("Identity") OrElse name.EndsWith("IDCode") Then
                    ' The value is k*517+1 in binary, left-padded to 16 digits. At position 3:
                    ' 1552 becomes '0000011000010000'. From k = 127 the number needs 17 digits,
                    ' and PadLeft does not shorten it.
                    value = "'" & Convert.ToString(k * 517 + 1, 2).PadLeft(16, "0"c) & "'"
                Else
                    ' Other text columns get k, star, hash, zero, k; at position 7 that is
                    ' '7*#07'.
                    value = "'" & k.ToString & "*#0" & k.ToString & "'"   ' tunes
                End If
            ElseIf col.DataType Is GetType(Boolean) OrElse name = "ReportOpenClose" Then
                ' ReportOpenClose is set to 1 along with the Boolean columns, whatever its column
                ' type.
                value = "1"
            Else
                ' Other numbers cycle through 1 to 13 by position: position 13 gives 1 and
                ' position 14 gives 2.
                value = ((k Mod 13) + 1).ToString
            End If
            assignments.Add(name & " = " & value)
        Next
        ' All columns are set in one UPDATE. The assert only checks that ExecuteSQLStatement
        ' reports success.
        Assert.True(clsDatabase.ExecuteSQLStatement("UPDATE " & table & " SET " & String.Join(", ", assignments) &
                                                    " WHERE CustomerID = " & cCustomer.CustomerID))
    End Sub

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        ' The search walks the whole tree depth first: each child, then all of its descendants,
        ' before the next child. The parent itself is not included.
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' Gives every field the page shows a value other than its default, as the user does.
    ''' </summary>
    Private Sub FillPage(page As Control)
        ' One counter runs over the text boxes and then the combo boxes, so values differ across
        ' the whole page.
        Dim k As Integer = 0
        ' ToList takes the visible boxes before any entry, so visibility or layout changes caused
        ' by an entry do not disturb the loop.
        For Each box In AllControls(page).OfType(Of TextBox)().Where(Function(c) c.Visible).ToList()
            k += 1
            If box.Name.Contains("Phone") Then
                Enter(box, "0" & k.ToString & "*#98765")
            ElseIf box.Name.Contains("Account") Then
                ' A box limited to 12 characters takes a 12-digit account. Other account boxes
                ' take 1000 + k.
                Enter(box, If(box.MaxLength = 12, "123456789012", (1000 + k).ToString))
            ElseIf box.Name.EndsWith("IDCode") Then
                Enter(box, Convert.ToString(k * 517 + 1, 2).PadLeft(16, "0"c))
            ElseIf box.Name.StartsWith("txtTune") AndAlso Not box.Name.Contains("Tempo") Then
                ' Tempo boxes are left out here and fall to the numeric branch, because their
                ' names also start with txtTune.
                Enter(box, k.ToString & "*#0" & k.ToString)
            Else
                ' The numeric value cycles 1 to 20; k = 20 gives 1.
                Enter(box, ((k Mod 20) + 1).ToString)
            End If
        Next
        For Each cbo In AllControls(page).OfType(Of ComboBox)().Where(Function(c) c.Visible).ToList()
            k += 1
            cbo.Focus()
            ' The index runs from 1 to Count-1 and never picks item 0. With 4 items and k = 8 it
            ' is 1 + 8 Mod 3 = 3. With only one item, k Mod 0 throws DivideByZeroException.
            cbo.SelectedIndex = 1 + k Mod (cbo.Items.Count - 1)
            ' Clearing the active control takes the focus off the combo, so its leave handling
            ' runs as if the user had moved on.
            CType(page, ContainerControl).ActiveControl = Nothing
        Next
        Application.DoEvents()
        For Each chk In AllControls(page).OfType(Of CheckBox)().Where(Function(c) c.Visible).ToList()
            chk.Focus()
            ' Every visible check box ends up ticked.
            chk.Checked = True
            CType(page, ContainerControl).ActiveControl = Nothing
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' What each field of the page shows.
    ''' </summary>
    Private Shared Function Shows(page As Control) As List(Of String)
        ' The result is one "name = value" entry per text box, combo or check box, in AllControls
        ' order, hidden ones included. Assert.Equal compares these lists in order, so the page
        ' layout must stay the same between the two reads.
        Return AllControls(page).Where(Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox OrElse TypeOf c Is CheckBox).
            Select(Function(c) c.Name & " = " & If(TypeOf c Is CheckBox, CType(c, CheckBox).Checked.ToString, c.Text)).ToList()
    End Function

    ''' <summary>
    ''' What the panel keeps of an image: only the bytes of the address blocks.
    ''' </summary>
    Private Function PanelKeeps(product As ILorroTix, image As Byte()) As Byte()
        ' The blocks are the address ranges that the product reads and writes for program options.
        Dim blocks = product.getAddressBlocks(cCustomer, New UDLCommsFunction(clsPacket.PacketCommands.EepromData,
                                                                              LorroTix.ProductDataTypes.ProgramOptionsData))
        ' The upper bound is the largest EndAddress, so the array covers up to the last block
        ' byte. Bytes outside every block stay zero.
        Dim kept(blocks.Max(Function(b) b.EndAddress)) As Byte
        For Each block In blocks
            ' Ranges are inclusive, so the length is End - Start + 1. With blocks 0–15 and 32–47,
            ' kept holds 48 bytes and bytes 16–31 are zero.
            Array.Copy(image, block.StartAddress, kept, block.StartAddress, block.EndAddress - block.StartAddress + 1)
        Next
        Return kept
    End Function

    ''' <summary>
    ''' Each model's pages open on their own client and database, and no message appears.
    ''' </summary>
    <Theory>
    <InlineData(LorroTix.ProductModels.MediAlarm3ContactID, 21)>
    <InlineData(LorroTix.ProductModels.MediAlarm3Ademco, 25)>
    <InlineData(LorroTix.ProductModels.MediAlarm3BritishDTMF, 27)>
    <InlineData(LorroTix.ProductModels.MelnoLixSecurityAlarm, 12)>
    <InlineData(LorroTix.ProductModels.MelnoLixMedicalAlarm, 13)>
    <InlineData(LorroTix.ProductModels.MelnoLixBritishDTMF, 14)>
    Public Sub EveryPageOpens(model As LorroTix.ProductModels, version As Integer)
        Dim product = ShowPages(model, version)
        Dim keys As New List(Of String) From {"Options", "RadioDevices", "DoorbellTunes", "SmartHouseControl"}
        ' Medi-Call has its Doorbell Tunes page from version 25 only.
        If model < LorroTix.ProductModels.MelnoLixSecurityAlarm AndAlso version < 25 Then keys.Remove("DoorbellTunes")
        For Each key In keys
            Assert.True(OpenPage(Of Control)(key).Visible, key)
        Next
        ClosePages(product)
        ' The check comes after ClosePages, so messages raised while saving count too.
        Assert.Empty(Answers.Titles)
    End Sub

    ''' <summary>
    ''' Edits on the Main, Radio Devices and Doorbell Tunes pages are kept over closing and reopening
    ''' the pages; then Default Values puts the default row back on every page.
    ''' </summary>
    <Theory>
    <InlineData(LorroTix.ProductModels.MediAlarm3Ademco, 25)>
    <InlineData(LorroTix.ProductModels.MelnoLixMedicalAlarm, 13)>
    Public Sub EditsAreKept_AndDefaultValuesResets(model As LorroTix.ProductModels, version As Integer)
        Dim product = ShowPages(model, version)
        ' The two families name the account box differently on their Options page.
        Dim account = If(model = LorroTix.ProductModels.MediAlarm3Ademco, "txtPrefAccountNumber", "txtPrefClientAccountNumber")
        Enter(OpenPage(Of Control)("Options").Controls.Find(account, True)(0), "4321")
        Enter(OpenPage(Of Control)("RadioDevices").Controls.Find("txtRadioKey3IDCode", True)(0), "1010101010101010")
        Dim tunes = OpenPage(Of Control)("DoorbellTunes")
        Enter(tunes.Controls.Find("txtTune2", True)(0), "123*#")
        Enter(tunes.Controls.Find("txtTuneTempo2", True)(0), "40")
        ' Closing writes the edits to the database before the product object is reused.
        ClosePages(product)

        ' No fresh database is made here, so the pages reload the row that ClosePages saved.
        product = ShowPages(LorroTix.getProductClass(model))
        Dim main = OpenPage(Of Control)("Options")
        Assert.Equal("4321", main.Controls.Find(account, True)(0).Text)
        Dim radio = OpenPage(Of Control)("RadioDevices")
        Assert.Equal("1010101010101010", radio.Controls.Find("txtRadioKey3IDCode", True)(0).Text)
        ' Entering a code for radio key 3 also moves its option list off Unprogrammed, and the
        ' reload keeps that.
        Assert.NotEqual("Unprogrammed", radio.Controls.Find("cboRadioKey3Option", True)(0).Text)
        tunes = OpenPage(Of Control)("DoorbellTunes")
        Assert.Equal("123*#", tunes.Controls.Find("txtTune2", True)(0).Text)
        Assert.Equal("40", tunes.Controls.Find("txtTuneTempo2", True)(0).Text)
        Assert.Empty(Answers.Titles)

        ' btnDefault raises one message with this title, which the Dialogs instance answers. The
        ' checks that follow show the defaults on the page objects still held from before.
        Application.OpenForms.OfType(Of Form).Last().Controls.OfType(Of pageProductDetails3).Single().btnDefault.PerformClick()
        Application.DoEvents()
        Assert.Equal({"Set to Default Values"}, Answers.Titles)
        Assert.Equal("", main.Controls.Find(account, True)(0).Text)
        Assert.Equal("", radio.Controls.Find("txtRadioKey3IDCode", True)(0).Text)
        Assert.Equal("", tunes.Controls.Find("txtTune2", True)(0).Text)
        ' The tempo default shows 0, while the default text boxes show empty.
        Assert.Equal("0", tunes.Controls.Find("txtTuneTempo2", True)(0).Text)
        ClosePages(product)
    End Sub

    ''' <summary>
    ''' Every field of the option pages is changed, sent to the panel, set back by Default Values and
    ''' received: the pages show again what was sent.
    ''' </summary>
    <Theory>
    <InlineData(LorroTix.ProductModels.MediAlarm3ContactID, 21)>
    <InlineData(LorroTix.ProductModels.MediAlarm3Ademco, 25)>
    <InlineData(LorroTix.ProductModels.MediAlarm3BritishDTMF, 27)>
    <InlineData(LorroTix.ProductModels.MelnoLixSecurityAlarm, 12)>
    <InlineData(LorroTix.ProductModels.MelnoLixBritishDTMF, 13)>
    Public Sub SendThenReceiveOptions_PagesShowWhatWasSent(model As LorroTix.ProductModels, version As Integer)
        ' Fax defeat waits are shortened here and match the "--fax-defeat" option given to the
        ' panel below.
        AddClientToCall(model, version)
        Dim keys As New List(Of String) From {"Options", "RadioDevices", "DoorbellTunes"}
        ' Doorbell Tunes is left out for the first family below version 25, as in EveryPageOpens.
        If model < LorroTix.ProductModels.MelnoLixSecurityAlarm AndAlso version < 25 Then keys.Remove("DoorbellTunes")

        Using panel As New PanelSupport(model, version, "--fax-defeat")
            Dim frm = PanelSupport.OpenProductPages()
            Try
                Dim sent As New List(Of String)
                For Each key In keys
                    ' ShowPage with a key selects that page. The page control is then taken from
                    ' the selected node's Tag.
                    Dim page = CType(PanelSupport.ShowPage(Of pageProductDetails3)(frm, key).TreeView1.SelectedNode.Tag, Control)
                    FillPage(page)
                    ' The expected values are read from the pages after filling, so any value a
                    ' page adjusts on leave is what gets compared.
                    sent.AddRange(Shows(page))
                Next
                PanelSupport.ShowPage(Of pageProductDetails3)(frm).btnSendOptions.PerformClick()
                Assert.True(PanelSupport.WaitForTransfer(frm, 60000), "send")
                ' Default Values clears the pages between send and receive. Matching values
                ' afterwards can only have come from the panel.
                PanelSupport.ShowPage(Of pageProductDetails3)(frm).btnDefault.PerformClick()
                Application.DoEvents()
                PanelSupport.ShowPage(Of pageProductDetails3)(frm).btnReceiveOptions.PerformClick()
                Assert.True(PanelSupport.WaitForTransfer(frm, 60000), "receive")

                Dim back As New List(Of String)
                For Each key In keys
                    back.AddRange(Shows(CType(PanelSupport.ShowPage(Of pageProductDetails3)(frm, key).TreeView1.SelectedNode.Tag, Control)))
                Next
                ' Both lists are built over the same keys in the same order, so they compare entry
                ' by entry.
                Assert.Equal(sent, back)
            Finally
                ' The call is hung up and the form disposed even when an assert above fails.
                HangUp(frm)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Playing a built tune must raise no message. The test checks nothing else about the sound.
    ''' </summary>
    <Theory>
    <InlineData(LorroTix.ProductModels.MediAlarm3ContactID, 25)>
    <InlineData(LorroTix.ProductModels.MelnoLixSecurityAlarm, 12)>
    Public Sub DoorbellTunes_PlayBuildsTheTune(model As LorroTix.ProductModels, version As Integer)
        Dim product = ShowPages(model, version)
        Dim tunes = OpenPage(Of Control)("DoorbellTunes")
        Enter(tunes.Controls.Find("txtTune1", True)(0), "1359*1#8090")
        Enter(tunes.Controls.Find("txtTuneTempo1", True)(0), "20")
        CType(tunes.Controls.Find("btnPlayMelody1", True)(0), Button).PerformClick()
        Application.DoEvents()
        ClosePages(product)
        Assert.Empty(Answers.Titles)
    End Sub

    ''' <summary>
    ''' A tempo out of range, an account number of the wrong length and a short radio code each get
    ''' the page's own message, and the box keeps its old value.
    ''' </summary>
    <Theory>
    <InlineData(LorroTix.ProductModels.MediAlarm3ContactID, 25)>
    <InlineData(LorroTix.ProductModels.MelnoLixMedicalAlarm, 13)>
    Public Sub BadValue_GetsThePagesMessage(model As LorroTix.ProductModels, version As Integer)
        Dim product = ShowPages(model, version)
        Dim tempo = OpenPage(Of Control)("DoorbellTunes").Controls.Find("txtTuneTempo3", True)(0)
        ' A tempo of 300 is rejected, and the box goes back to its shown value of 0.
        Enter(tempo, "300")
        Assert.Equal("0", tempo.Text)
        Dim code = OpenPage(Of Control)("RadioDevices").Controls.Find("txtRadioDetector2IDCode", True)(0)
        ' A three-digit code is rejected, and the box goes back to empty.
        Enter(code, "101")
        Assert.Equal("", code.Text)
        ' The first text box whose name contains AccountNumber, in depth-first order, is the one
        ' tested.
        Dim account = AllControls(OpenPage(Of Control)("Options")).First(Function(c) c.Name.Contains("AccountNumber") AndAlso TypeOf c Is TextBox)
        ' A valid value is entered first, so the rejected entry has an old value to fall back to.
        Enter(account, "4321")
        Enter(account, "12")
        Assert.Equal("4321", account.Text)
        ClosePages(product)
        ' Exactly three error messages must appear, one for each rejected entry.
        Assert.Equal({"Error", "Error", "Error"}, Answers.Titles)
    End Sub

    ''' <summary>
    ''' Arm, Disarm and the output commands of the SmartHouse Control page reach the panel as
    ''' SmartHouse control packets (output, option, time).
    ''' </summary>
    <Theory>
    <InlineData(LorroTix.ProductModels.MediAlarm3Ademco, 25)>
    <InlineData(LorroTix.ProductModels.MelnoLixMedicalAlarm, 13)>
    Public Sub SmartHouseControl_SendsEachCommand(model As LorroTix.ProductModels, version As Integer)
        AddClientToCall(model, version)

        Using panel As New PanelSupport(model, version, "--fax-defeat")
            Dim frm = PanelSupport.OpenProductPages()
            Try
                ' Send runs one action on the page, waits for its transfer, then takes the last
                ' line of panel output that mentions SmartHouse. Last throws if there is none. The
                ' line must end with the expected output, option and time bytes.
                Dim Send = Sub(choose As Action(Of pageSmartHouseControl), expected As String)
                               choose(PanelSupport.ShowPage(Of pageSmartHouseControl)(frm, "SmartHouseControl"))
                               Assert.True(PanelSupport.WaitForTransfer(frm, 60000), expected)
                               Assert.EndsWith("SmartHouse control " & expected, panel.Output.Split(CChar(vbLf)).Last(Function(l) l.Contains("SmartHouse")))
                           End Sub
                Send(Sub(p) p.btnArm.PerformClick(), "00 05 00")
                Send(Sub(p) p.btnDisarm.PerformClick(), "00 07 00")
                Send(Sub(p)
                         p.radOutput3.Checked = True
                         p.radOptionImmediate.PerformClick()
                         p.radOn.Checked = True
                         p.btnSendCommand.PerformClick()
                     End Sub, "03 03 01")
                ' Output 1 switched off must give "01 01 01", with no option clicked in this
                ' action.
                Send(Sub(p)
                         p.radOutput1.Checked = True
                         p.radOff.Checked = True
                         p.btnSendCommand.PerformClick()
                     End Sub, "01 01 01")
                ' Output 2, with For, off and four minutes, must give "02 07 04".
                Send(Sub(p)
                         p.radOutput2.Checked = True
                         p.radOptionFor.PerformClick()
                         p.radOff.Checked = True
                         p.radTime4Minutes.Checked = True
                         p.btnSendCommand.PerformClick()
                     End Sub, "02 07 04")
                Send(Sub(p)
                         p.radOutput2.Checked = True
                         p.radOptionIn.PerformClick()
                         p.radOn.Checked = True
                         p.radTime9Minutes.Checked = True
                         p.btnSendCommand.PerformClick()
                     End Sub, "02 06 09")
            Finally
                HangUp(frm)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The options image is built from a row where every column is set, and then decoded into a
    ''' reset row. No form is shown.
    ''' </summary>
    <Theory>
    <InlineData(LorroTix.ProductModels.MediAlarm3ContactID, 21)>
    <InlineData(LorroTix.ProductModels.MediAlarm3Ademco, 25)>
    <InlineData(LorroTix.ProductModels.MediAlarm3BritishDTMF, 27)>
    <InlineData(LorroTix.ProductModels.MelnoLixSecurityAlarm, 12)>
    <InlineData(LorroTix.ProductModels.MelnoLixMedicalAlarm, 13)>
    <InlineData(LorroTix.ProductModels.MelnoLixBritishDTMF, 14)>
    Public Sub EncodeThenDecode_BringsEveryValueBack(model As LorroTix.ProductModels, version As Integer)
        TestSupport.FreshDatabase()
        TestSupport.AddClient(model, version)
        Dim table = TableOf(model)
        Dim product = LorroTix.getProductClass(model)
        SetEveryColumn(table)
        Dim sent = ReadRow(table)

        ' The image is what the product would send for program options.
        Dim image = CType(product.getProductData(cCustomer, LorroTix.ProductDataTypes.ProgramOptionsData), Byte())
        product.DeleteProductDetails(cCustomer)
        ' Deleting and re-adding the details resets the row, so every value compared later comes
        ' from the image alone.
        product.AddProductDetails(cCustomer)
        ' Only block bytes are passed in, as the panel returns them. Values stored outside the
        ' blocks cannot reach the decoder.
        product.UpdateProductData(cCustomer, LorroTix.ProductDataTypes.ProgramOptionsData, PanelKeeps(product, image))
        Assert.Empty(Answers.Titles)

        ' Columns this version's image does not carry.
        Dim notSent As New List(Of String) From {"CustomerID"}
        ' Only the first family skips these columns, and which ones depends on the version.
        If model < LorroTix.ProductModels.MelnoLixSecurityAlarm Then
            notSent.Add(If(version < 23, "PrefUDLoadOptions", "PrefUDLoad"))
            If version < 25 Then notSent.AddRange({"Tune1", "Tune2", "Tune3", "TuneTempo1", "TuneTempo2", "TuneTempo3"})
        End If
        Dim back = ReadRow(table)
        For Each col As DataColumn In back.Table.Columns
            If notSent.Contains(col.ColumnName) Then Continue For
            ' Equals compares the boxed values. The assert message names the column and shows both
            ' values.
            Assert.True(sent(col.ColumnName).Equals(back(col.ColumnName)),
                        col.ColumnName & ": sent " & sent(col.ColumnName).ToString & ", back " & back(col.ColumnName).ToString)
        Next
    End Sub

End Class
