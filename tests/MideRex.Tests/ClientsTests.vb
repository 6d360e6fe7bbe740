Imports System.Linq
Imports System.Reflection

''' <summary>
''' The client records page (pageClients) and clsCustomer, driven as frmMain drives them.
''' </summary>
Public Class ClientsTests

    ''' <summary>
    ''' Shows the client page on a form, as frmMain does, so that Load runs.
    ''' </summary>
    Private Function ShowPage() As PageClients
        ' Showing the form creates the page's handle, which raises the page's Load event. DoEvents
        ' then processes the messages queued during Load before the test reads any control.
        Dim frm As New Form
        Dim page As New PageClients
        page.Dock = DockStyle.Fill
        frm.Controls.Add(page)
        frm.Show()
        Application.DoEvents()
        Return page
    End Function

    ''' <summary>
    ''' Gives the page a new value in a box and leaves the box, as the user does.
    ''' </summary>
    Private Sub Enter(page As PageClients, box As Control, value As String)
        ' Focusing the box, setting its text and then moving focus to another control runs
        ' whatever the page does when a box is left. The product version test relies on this to
        ' see ".." rewritten as "0.0".
        box.Focus()
        box.Text = value
        page.btnNavFirst.Focus()
    End Sub

    ''' <summary>
    ''' Raises an event that only the user can raise (such as SelectionChangeCommitted).
    ''' </summary>
    Private Sub RaiseUserEvent(ctl As Control, onEventName As String, e As EventArgs)
        ' The On... methods are protected, so they are found by reflection with Instance and
        ' NonPublic. A misspelt name makes GetMethod return Nothing, and the Invoke call then
        ' fails the test.
        ctl.GetType().GetMethod(onEventName, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, New Object() {e})
    End Sub

    ''' <summary>
    ''' Reads straight from the database, so assertions check what was stored rather than what the
    ''' page shows.
    ''' </summary>
    Private Function ReadTable(strSQL As String) As DataTable
        Dim dtb As New DataTable
        clsDatabase.FillDataTable(dtb, strSQL)
        Return dtb
    End Function

    <Fact>
    Public Sub AddClient_NamesNewClientAndRenamesInPlace()
        TestSupport.FreshDatabase()
        Dim page = ShowPage()

        ' Called directly rather than through a button. A new client is expected to get a
        ' four-digit counter name, and the client box switches to the editable DropDown style so
        ' the name can be typed over.
        page.cmdAddClient_Click(Nothing, EventArgs.Empty)
        Assert.Equal("New Client 0001", page.cboClient.Text)
        Assert.Equal(ComboBoxStyle.DropDown, page.cboClient.DropDownStyle)
        page.cboClient.Text = "Smith"
        ' Focus leaves the client box before saving, as a user's would. After the save the box is
        ' expected back in DropDownList style showing the new name, and the first tblCustomer row
        ' carries it.
        page.txtCity.Focus()
        page.SavePageData()

        Assert.Equal(ComboBoxStyle.DropDownList, page.cboClient.DropDownStyle)
        Assert.Equal("Smith", page.cboClient.Text)
        Assert.Equal("Smith", ReadTable("SELECT Client FROM tblCustomer").Rows(0)("Client").ToString)
        page.FindForm().Dispose()
    End Sub

    <Fact>
    Public Sub EditedFields_KeptAfterRestart()
        TestSupport.FreshDatabase()
        ' This model shows both alarm phone boxes, as the product type test asserts. A hidden box
        ' could not take focus, so Enter could not exercise every box in the list.
        TestSupport.AddClient(LorroTix.ProductModels.ZensavioMedicalAlarmCellularPSTNAdemcoV4, 0)
        Dim page = ShowPage()
        Dim boxes = {page.txtCompanyName, page.txtAddress, page.txtCity, page.txtState, page.txtPostCode,
                     page.txtCountry, page.txtContactName, page.txtContactPhone, page.txtFax, page.txtEmail,
                     page.txtAlarmPhone, page.txtAlarmPhone2, page.txtNotes}
        For Each box In boxes
            ' Each box gets its own name plus " value", so a value landing in the wrong field
            ' after reloading fails the match.
            Enter(page, box, box.Name & " value")
        Next
        ' Disposing the form also disposes the page, which is the point at which the page's edits
        ' are written to the database.
        page.FindForm().Dispose()   ' the page saves its edits when disposed, as at program end

        ' A second page reads the client back from the database, so matching text proves the
        ' values were stored, not merely kept in the controls.
        page = ShowPage()
        For Each box In boxes
            Assert.Equal(box.Name & " value", box.Text)
        Next
        page.FindForm().Dispose()
    End Sub

    <Fact>
    Public Sub ProductType_PictureAndPhoneLabelsFollow()
        TestSupport.FreshDatabase()
        Dim page = ShowPage()
        page.cmdAddClient_Click(Nothing, EventArgs.Empty)
        ' A new client has no product type yet, so it has no picture and the alarm phone box is
        ' hidden.
        Assert.Null(page.picProduct.Image)
        Assert.False(page.txtAlarmPhone.Visible)

        ' Setting SelectedValue from code does not raise SelectionChangeCommitted, because
        ' WinForms raises that event only for a user's choice. The event is therefore raised by
        ' reflection to run the page's product-change handling.
        page.cboProductType.SelectedValue = CInt(LorroTix.ProductModels.ZensavioMedicalAlarmCellularPSTNAdemcoV4)
        RaiseUserEvent(page.cboProductType, "OnSelectionChangeCommitted", EventArgs.Empty)
        Assert.NotNull(page.picProduct.Image)
        Assert.Equal("Alarm PSTN Phone:", page.lblAlarmPhone.Text)
        Assert.True(page.txtAlarmPhone.Visible AndAlso page.txtAlarmPhone2.Visible)

        ' Switching to a one-phone model changes the label to the plain "Alarm Phone:" and hides
        ' the second box. After saving, LorroTixID holds this model's numeric value.
        page.cboProductType.SelectedValue = CInt(LorroTix.ProductModels.MediAlarm3Ademco)
        RaiseUserEvent(page.cboProductType, "OnSelectionChangeCommitted", EventArgs.Empty)
        Assert.Equal("Alarm Phone:", page.lblAlarmPhone.Text)
        Assert.False(page.txtAlarmPhone2.Visible)
        page.SavePageData()
        Assert.Equal(CInt(LorroTix.ProductModels.MediAlarm3Ademco), CInt(ReadTable("SELECT LorroTixID FROM tblCustomer").Rows(0)(0)))
        page.FindForm().Dispose()
    End Sub

    <Fact>
    Public Sub ProductVersion_TakesDigitsAndIsStoredInTenths()
        TestSupport.FreshDatabase()
        TestSupport.AddClient(LorroTix.ProductModels.MediAlarm3Ademco, 0)
        Dim page = ShowPage()
        ' A letter key press must come back Handled, which stops the text box from accepting it.
        Dim key As New KeyPressEventArgs("a"c)
        RaiseUserEvent(page.txtProductVersion, "OnKeyPress", key)
        Assert.True(key.Handled)

        ' The version is stored in tenths: "2.3" becomes 2.3 × 10 = 23 in ProductVersion.
        Enter(page, page.txtProductVersion, "2.3")
        page.SavePageData()
        Assert.Equal(23, CInt(ReadTable("SELECT ProductVersion FROM tblCustomer").Rows(0)(0)))
        ' Text with no digits, such as "..", is shown as "0.0" once the box is left.
        Enter(page, page.txtProductVersion, "..")
        Assert.Equal("0.0", page.txtProductVersion.Text)
        page.FindForm().Dispose()
    End Sub

    <Fact>
    Public Sub Navigation_MovesThroughClientsAndShowsPosition()
        TestSupport.FreshDatabase()
        TestSupport.AddClient(LorroTix.ProductModels.MediAlarm3Ademco, 0)
        TestSupport.AddClient(LorroTix.ProductModels.ZensavioMediMinderAdemco, 0)
        TestSupport.AddClient(LorroTix.ProductModels.ZensavioMedicalAlarmAdemcoV4, 0)
        Dim page = ShowPage()
        ' Position is shown as "n of total", and the first client is shown on opening.
        Assert.Equal("1 of 3", page.lblNavLocation.Text)
        ' Prev on the first client stays at 1, and Next after Last stays at 3. The ends hold
        ' rather than wrap around.
        page.btnNavPrev.PerformClick()
        Assert.Equal("1 of 3", page.lblNavLocation.Text)
        page.btnNavNext.PerformClick()
        Assert.Equal("2 of 3", page.lblNavLocation.Text)
        page.btnLast.PerformClick()
        page.btnNavNext.PerformClick()
        Assert.Equal("3 of 3", page.lblNavLocation.Text)
        ' The ID box follows the client selected in the combo box.
        Assert.Equal(page.cboClient.SelectedValue.ToString, page.txtCustomerID.Text)
        page.btnNavFirst.PerformClick()
        Assert.Equal("1 of 3", page.lblNavLocation.Text)
        ' Changing the combo box's index directly also updates the position label, so selection
        ' and navigation stay in step.
        page.cboClient.SelectedIndex = 1
        Assert.Equal("2 of 3", page.lblNavLocation.Text)
        page.FindForm().Dispose()
    End Sub

    <Fact>
    Public Sub DeleteClient_AsksAndRemovesItsProductRows()
        TestSupport.FreshDatabase()
        Dim cust = TestSupport.AddClient(LorroTix.ProductModels.MediAlarm3Ademco, 0)
        TestSupport.AddClient(LorroTix.ProductModels.ZensavioMediMinderAdemco, 0)
        Dim page = ShowPage()
        ' Selecting the first client by its ID makes it the target of the delete.
        page.cboClient.SelectedValue = cust.CustomerID

        ' The confirmation is answered "No", so nothing is deleted and both clients stay listed.
        ' The second call answers "Yes".
        Using New Dialogs("No")
            page.cmdDeleteClient_Click(Nothing, EventArgs.Empty)
        End Using
        Assert.Equal(2, page.cboClient.Items.Count)

        Using New Dialogs("Yes")
            page.cmdDeleteClient_Click(Nothing, EventArgs.Empty)
        End Using
        ' After the delete, the remaining client is shown as 1 of 1. tblMediCall is expected to be
        ' empty, which holds only when the deleted client's product row went with it and the
        ' remaining client has no row there.
        Assert.Equal("1 of 1", page.lblNavLocation.Text)
        Assert.Equal(1, ReadTable("SELECT CustomerID FROM tblCustomer").Rows.Count)
        Assert.Equal(0, ReadTable("SELECT CustomerID FROM tblMediCall").Rows.Count)
        page.FindForm().Dispose()
    End Sub

    <Fact>
    Public Sub DeleteLastClient_ClearsTheForm()
        TestSupport.FreshDatabase()
        TestSupport.AddClient(LorroTix.ProductModels.ZensavioMedicalAlarmCellularPSTNAdemcoV4, 0)
        Dim page = ShowPage()
        ' The box is filled first to check that deleting the only client clears it rather than
        ' leaving stale text behind.
        Enter(page, page.txtAlarmPhone2, "0400")

        Using New Dialogs("Yes")
            page.cmdDeleteClient_Click(Nothing, EventArgs.Empty)
        End Using
        ' With no clients left, the label reads "No Records" and the picture is removed.
        Assert.Equal("No Records", page.lblNavLocation.Text)
        Assert.Equal("", page.txtAlarmPhone2.Text)
        Assert.Null(page.picProduct.Image)
        page.FindForm().Dispose()
    End Sub

    <Fact>
    Public Sub ProductDetails_OpensKnownTypeAndRefusesUnknown()
        TestSupport.FreshDatabase()
        Dim mediCall = TestSupport.AddClient(LorroTix.ProductModels.MediAlarm3Ademco, 0)
        Dim page = ShowPage()
        Dim shown As ILorroTix = Nothing
        ' The handler records the product the page asks to display. It stays Nothing when the page
        ' refuses.
        AddHandler page.RequestDisplayDetails, Sub(product, pageToShow) shown = product

        page.cmdAddClient_Click(Nothing, EventArgs.Empty)   ' a new client's product is Unknown
        ' Asking for details of an Unknown product must not raise RequestDisplayDetails.
        page.cmdAlarmDetails_Click(Nothing, EventArgs.Empty)
        Assert.Null(shown)
        ' After a refusal, choosing another client still shows that client.
        page.cboClient.SelectedValue = mediCall.CustomerID
        Assert.Equal(mediCall.CustomerID.ToString, page.txtCustomerID.Text)

        page.cmdAlarmDetails_Click(Nothing, EventArgs.Empty)
        ' For a MediAlarm3Ademco client the product object is a clsMediCall. Showing its details
        ' also makes that client the global current customer.
        Assert.IsType(Of clsMediCall)(shown)
        Assert.Equal(mediCall.CustomerID, Globals.cCustomer.CustomerID)
        ' The first page of details must build a control. CloseProductForms runs before the page
        ' is disposed.
        Dim pages As Control = shown.getProductDetailsDisplay(LorroTix.PagesToShow.FirstPage)
        Assert.NotNull(pages)
        shown.CloseProductForms()
        page.FindForm().Dispose()
    End Sub

    <Fact>
    Public Sub DuplicateAccountNumber_ListsOtherClientOnceAndCancelRestores()
        TestSupport.FreshDatabase()
        TestSupport.AddClient(LorroTix.ProductModels.MediAlarm3Ademco, 0)
        ' This runs while only one client exists, so only the first client's row gets account
        ' number 1234.
        Assert.True(clsDatabase.ExecuteSQLStatement("UPDATE tblMediCall SET AccountNumber = '1234'"))
        ' The same client found in a second table is still listed once.
        Assert.True(clsDatabase.ExecuteSQLStatement("INSERT INTO tblMediMinder (CustomerID, ClientAccountNumber) SELECT CustomerID, AccountNumber FROM tblMediCall"))
        ' The second client becomes Globals.cCustomer, as noted in the last test, so only the
        ' first client is expected in the duplicate list.
        TestSupport.AddClient(LorroTix.ProductModels.MediAlarm3Ademco, 0)
        Dim owner As New Form
        owner.Show()

        Dim listed As String() = Nothing
        ' The handler copies the listed names and presses Cancel, after which the check returns
        ' True. Answering OK on the next call makes it return False.
        Using New Dialogs(Sub(frm)
                              listed = CType(frm, frmDuplicateAccountNumber).lstClients.Items.Cast(Of String)().ToArray()
                              CType(frm, frmDuplicateAccountNumber).Cancel.PerformClick()
                          End Sub)
            Assert.True(CheckData.CheckDuplicateClientAccountNumber(owner, "1234"))
        End Using
        ' Exactly one entry, the first client's name, is expected even though its account number
        ' sits in two tables.
        Assert.Equal({ReadTable("SELECT Client FROM tblCustomer ORDER BY CustomerID").Rows(0)(0).ToString}, listed)

        Using New Dialogs("OK")
            Assert.False(CheckData.CheckDuplicateClientAccountNumber(owner, "1234"))
        End Using
        owner.Dispose()
    End Sub

    <Fact>
    Public Sub RefreshClientList_ShowsTheNewDatabasesClient()
        TestSupport.FreshDatabase()
        TestSupport.AddClient(LorroTix.ProductModels.MediAlarm3Ademco, 0)
        TestSupport.AddClient(LorroTix.ProductModels.MediAlarm3Ademco, 0)
        Dim page = ShowPage()
        ' The page is left on the second of two clients. After the database is replaced by one
        ' holding a single client, RefreshClientList must show "1 of 1" instead of the old
        ' position.
        page.btnLast.PerformClick()

        TestSupport.FreshDatabase()
        TestSupport.AddClient(LorroTix.ProductModels.ZensavioMediMinderAdemco, 0)
        page.RefreshClientList()
        Assert.Equal("1 of 1", page.lblNavLocation.Text)
        page.FindForm().Dispose()
    End Sub

    <Fact>
    Public Sub SetProductIdVersion_WritesItsOwnClient()
        TestSupport.FreshDatabase()
        Dim first = TestSupport.AddClient(LorroTix.ProductModels.MediAlarm3Ademco, 0)
        TestSupport.AddClient(LorroTix.ProductModels.MediAlarm3Ademco, 0)   ' becomes Globals.cCustomer

        ' setProductId_Version must write to the client object it is called on, not to the current
        ' customer. The second client's row keeps its original model.
        first.setProductId_Version(LorroTix.ProductModels.MediAlarm3ContactID, 15)
        Dim dtb = ReadTable("SELECT CustomerID, LorroTixID, ProductVersion FROM tblCustomer ORDER BY CustomerID")
        Assert.Equal(CInt(LorroTix.ProductModels.MediAlarm3ContactID), CInt(dtb.Rows(0)("LorroTixID")))
        Assert.Equal(15, CInt(dtb.Rows(0)("ProductVersion")))
        Assert.Equal(CInt(LorroTix.ProductModels.MediAlarm3Ademco), CInt(dtb.Rows(1)("LorroTixID")))
    End Sub

End Class
