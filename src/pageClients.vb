''' <summary>
''' Shows the client records from tblCustomer on a page where the user can browse, add, rename,
''' delete and edit clients, and can open the product detail pages for one of them. DataSetCreate
''' loads the table into ClientsDataTable, keyed on CustomerID, and builds dv, a view sorted by
''' Client. ClientsLoad binds cboClient to that view, and ShowFormData copies the row matching
''' cboClient.SelectedValue into the controls. Each control's Validated handler writes its value
''' into the in-memory row through UpdateField, and SavePageData later sends all pending changes to
''' the database. blnChangingClientData is shared by most methods: while it is set,
''' SelectedIndexChanged does not redisplay the form. The product-details button fills
''' Globals.cCustomer, brings the stored product details in line with the chosen model, and then
''' raises RequestDisplayDetails.
''' </summary>
Public Class PageClients

    ''' <summary>
    ''' Raised only by cmdAlarmDetails_Click, with the product class for the client's chosen model
    ''' and FirstPage, once that model has product details.
    ''' </summary>
    Friend Event RequestDisplayDetails(cProduct As ILorroTix, PageToShow As LorroTix.PagesToShow)

    ''' <summary>
    ''' True while cboClient is in editable DropDown style for renaming. setClientEdit sets it;
    ''' UpdateClient and cmdDeleteClient_Click clear it.
    ''' </summary>
    Dim blnEditClientName As Boolean
    ''' <summary>
    ''' Counter behind the "New Client NNNN" names. It starts at 0 for each page instance and only
    ''' ever grows.
    ''' </summary>
    Dim intNewCustomer As Integer
    ''' <summary>
    ''' CustomerID of the row that UpdateClient renames. It is captured when editing starts and on
    ''' each committed selection, so the typed name goes to that row even if SelectedValue shifts
    ''' while the user types.
    ''' </summary>
    Dim intSelectedCustomerID As Integer

    Dim oConn As OleDb.OleDbConnection
    Dim ClientsDataTable As DataTable

    ''' <summary>
    ''' Guard flag. While it is True, cboClient_SelectedIndexChanged skips ShowFormData, so
    ''' rebinding, adding or editing rows does not redraw the form halfway through.
    ''' </summary>
    Dim blnChangingClientData As Boolean
    ''' <summary>
    ''' View of ClientsDataTable sorted by Client. cboClient binds to it, so combo indices follow
    ''' name order, not table order.
    ''' </summary>
    Dim dv As DataView

    ''' <summary>
    ''' Product types are loaded before a client is selected, because ShowFormData sets
    ''' cboProductType.SelectedValue.
    ''' </summary>
    Private Sub pageClients_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataSetCreate()
        ClientsLoad()
        If cboClient.Items.Count > 0 Then
            ProductTypeLoad()
            cboClient.SelectedIndex = 0
            ' Called directly because SelectedIndex may already be 0 after binding, in which case
            ' no change event fires to show the record.
            ShowFormData()
        End If
    End Sub

    '------------------------------------------------------------------------
    ' RefreshClientList()
    '   Call from the DeviceDetails page to reload the list of clients
    '   If there are no clients, clear the form and start again.
    '------------------------------------------------------------------------
    Friend Sub RefreshClientList()
        ' Replaces ClientsDataTable with fresh database contents. Unsaved edits in the old table
        ' are lost unless SavePageData ran first.
        DataSetCreate()
        ClientsLoad()
        If cboClient.Items.Count > 0 Then
            ProductTypeLoad()
            cboClient.SelectedIndex = 0
            ShowFormData()
        Else
            ' With no clients left, the form is blanked and the label reads "No Records".
            ClearFormData()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the table and view and redisplays the selected client, but does not rebind
    ''' cboClient. ShowFormData looks up the row in the new table by the combo's SelectedValue.
    ''' </summary>
    Public Sub RefreshFormData()
        DataSetCreate()
        ShowFormData()
    End Sub

    '------------------------------------------------------------------------
    ' DataSetCreate()
    '   Load the details of the clients from the Access database
    '   called when the program starts.
    '------------------------------------------------------------------------
    Private Sub DataSetCreate()
        ClientsDataTable = New DataTable
        ' A new table is built on every call, so the old rows and any pending changes are dropped.
        clsDatabase.FillDataTable(ClientsDataTable, "SELECT * FROM tblCustomer")

        ' Define primary keys.
        ClientsDataTable.PrimaryKey = New DataColumn() {ClientsDataTable.Columns("CustomerID")}

        '' Set up sorting in the data view
        dv = New DataView(ClientsDataTable)
        ' Sorting on Client makes the combo list alphabetical by client name.
        dv.Sort = "Client"
    End Sub

    Private Sub ClientsLoad()
        ' Guards the SelectedIndexChanged events that assigning DataSource raises, so ShowFormData
        ' does not run during binding.
        blnChangingClientData = True
        cboClient.SuspendLayout()
        cboClient.DataSource = dv    ' use default view
        cboClient.DisplayMember = "Client"
        cboClient.ValueMember = "CustomerID"
        cboClient.ResumeLayout()
        blnChangingClientData = False
    End Sub


    Private Sub ProductTypeLoad()
        With cboProductType
            .SuspendLayout()
            ' Keys are product model IDs, the values stored in the LorroTixID column; values are
            ' the display names.
            .ValueMember = "Key"
            .DataSource = LorroTix.getProductsAvailable()
            .DisplayMember = "Value"
            .ResumeLayout()
        End With
    End Sub
    '------------------------------------------------------------------------
    ' ShowFormData()
    '   Show the data values for the current client and version
    '------------------------------------------------------------------------
    Private Sub ShowFormData()

        '' Called when the Client selection is changed in the combobox
        Try
            ' The row is found by the selected CustomerID. If the row is missing, or a numeric
            ' column holds DBNull, the exception lands in the Catch below and the remaining
            ' controls keep their old text.
            With ClientsDataTable.Rows.Find(CInt(cboClient.SelectedValue))
                txtCustomerID.Text = .Item("CustomerID").ToString
                '' set up the PanelType combo box
                If cboProductType.DataSource Is Nothing Then
                    ' Covers calls that reach here before the page Load has bound the product
                    ' list.
                    ProductTypeLoad()
                End If
                ' Setting SelectedValue raises SelectedValueChanged, which updates the product
                ' image and the alarm phone fields.
                cboProductType.SelectedValue = CInt(.Item("LorroTixID"))
                ' The model can be picked in the combo only while CurrentProductIDDetails is
                ' NoProduct. Once details exist, the model is shown as fixed text copied from the
                ' combo's display text.
                If CInt(.Item("CurrentProductIDDetails")) = LorroTix.ProductModels.NoProduct Then
                    cboProductType.Visible = True
                    txtProductType.Visible = False
                Else
                    cboProductType.Visible = False
                    txtProductType.Text = cboProductType.Text
                    txtProductType.Visible = True
                End If
                ' The version is stored as an integer count of tenths, so 23 becomes 2.3 and is
                ' shown as "2.3".
                txtProductVersion.Text = (CInt(.Item("ProductVersion")) / 10).ToString("F1")
                txtCompanyName.Text = .Item("CompanyName").ToString
                txtAddress.Text = .Item("Address").ToString
                txtCity.Text = .Item("City").ToString
                txtState.Text = .Item("State").ToString
                txtPostCode.Text = .Item("PostCode").ToString
                txtCountry.Text = .Item("Country").ToString
                txtState.Text = .Item("State").ToString
                txtContactName.Text = .Item("ContactName").ToString
                txtContactPhone.Text = .Item("ContactPhone").ToString
                txtFax.Text = .Item("Fax").ToString
                txtEmail.Text = .Item("Email").ToString
                txtAlarmPhone.Text = .Item("AlarmPhone").ToString
                txtAlarmPhone2.Text = .Item("AlarmPhone2").ToString
                txtNotes.Text = .Item("Notes").ToString
                ' The position is 1-based: SelectedIndex 2 out of 5 items shows "3 of 5".
                lblNavLocation.Text = (cboClient.SelectedIndex + 1).ToString & " of " & cboClient.Items.Count.ToString
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    '------------------------------------------------------------------------
    ' ClearFormData()
    '   Clear the data values for the current client and version
    '------------------------------------------------------------------------
    Private Sub ClearFormData()

        txtCustomerID.Text = ""
        ' Blanks the controls only; nothing in the table or the database changes. The product type
        ' shows as an empty text box.
        txtProductType.Text = ""
        txtProductType.Visible = True
        cboProductType.Visible = False
        txtProductVersion.Text = ""
        txtCompanyName.Text = ""
        txtAddress.Text = ""
        txtCity.Text = ""
        txtState.Text = ""
        txtPostCode.Text = ""
        txtCountry.Text = ""
        txtAlarmPhone2.Text = ""
        txtContactName.Text = ""
        txtContactPhone.Text = ""
        txtFax.Text = ""
        txtEmail.Text = ""
        txtAlarmPhone.Text = ""
        txtNotes.Text = ""
        picProduct.Image = Nothing

        lblNavLocation.Text = "No Records"


    End Sub

    Private Sub DataUpdate()
        ' Sends every pending row change in ClientsDataTable using the Update command type.
        clsDatabase.UpdateDatabaseTable(ClientsDataTable, "SELECT * FROM tblCustomer", clsDatabase.SQLCommands.Update)
    End Sub

    '------------------------------------------------------------------------
    ' cmdAlarmDetails_Click()
    '------------------------------------------------------------------------
    Friend Sub cmdAlarmDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnProductDetails.Click
        Dim custID As Integer
        Dim CurrentProductID As LorroTix.ProductModels, newProductID As LorroTix.ProductModels
        Dim clnProduct As ILorroTix
        Dim r As DataRow

        ' Does nothing when no client is selected.
        If ClientsExist() Then
            blnChangingClientData = True

            Cursor.Current = Cursors.WaitCursor
            With Me
                ''  save any sendable changes to the server
                SavePageData()

                custID = CInt(cboClient.SelectedValue)

                r = ClientsDataTable.Rows.Find(custID)
                ' CurrentProductIDDetails names the model whose detail records already exist;
                ' LorroTixID is the model now chosen. Those details are rebuilt below when the two
                ' differ.
                CurrentProductID = CInt(r.Item("CurrentProductIDDetails"))
                newProductID = CInt(r.Item("LorroTixID"))

                ' Replaces the shared Globals.cCustomer on every click; the product class methods
                ' below receive this object.
                Globals.cCustomer = New clsCustomer

                Globals.cCustomer.AlarmPhoneNumber = CStr(r.Item("AlarmPhone"))

                ' The second phone number is copied only for models with both a PSTN line and
                ' cellular. AlarmPhone then serves as the PSTN number.
                If LorroTix.hasPSTNLine(newProductID) AndAlso LorroTix.hasCellular(newProductID) Then
                    Globals.cCustomer.AlarmPSTNPhoneNumber = Globals.cCustomer.AlarmPhoneNumber
                    Globals.cCustomer.AlarmCellularPhoneNumber = CStr(r.Item("AlarmPhone2"))
                End If

                Globals.cCustomer.CustomerID = custID
                Globals.cCustomer.ProductModel = newProductID
                Globals.cCustomer.Version = CInt(r.Item("ProductVersion"))

                ' With no product chosen there is nothing to show, so the cursor and guard flag
                ' are restored before leaving.
                If newProductID = LorroTix.ProductModels.NoProduct Then
                    Cursor.Current = Me.Cursor
                    blnChangingClientData = False
                    Exit Sub
                End If

                ' Example: current A, new B means A's details are deleted, B's are added, and the
                ' row records B. Current NoProduct, new B means B's details are added with no
                ' delete.
                If newProductID <> CurrentProductID Then
                    If CurrentProductID <> LorroTix.ProductModels.NoProduct Then
                        clnProduct = LorroTix.getProductClass(CurrentProductID)
                        clnProduct.DeleteProductDetails(Globals.cCustomer)
                    End If

                    clnProduct = LorroTix.getProductClass(newProductID)
                    If Not clnProduct Is Nothing Then
                        ' if version number is = 0 then get the latest version number
                        If Globals.cCustomer.Version = 0 Then
                            Globals.cCustomer.Version = clnProduct.LatestVersion
                            r.Item("ProductVersion") = Globals.cCustomer.Version
                        End If
                        clnProduct.AddProductDetails(Globals.cCustomer)
                        r.Item("CurrentProductIdDetails") = newProductID
                    Else
                        Cursor.Current = Me.Cursor
                        blnChangingClientData = False
                        Exit Sub
                    End If

                    ' Persists the new CurrentProductIdDetails and any filled-in version.
                    SavePageData()
                End If

                ' Now aready added, show it
                clnProduct = LorroTix.getProductClass(newProductID)
                If Not clnProduct Is Nothing Then
                    clnProduct.ResetProductOptionsChanged()
                    ' Applies the version-0 fallback again for the case where no details were
                    ' added above, and records the model and version through setProductId_Version.
                    If Globals.cCustomer.Version = 0 Then
                        Globals.cCustomer.Version = clnProduct.LatestVersion
                        Globals.cCustomer.setProductId_Version(Globals.cCustomer.ProductModel, Globals.cCustomer.Version)
                    End If
                    RaiseEvent RequestDisplayDetails(clnProduct, LorroTix.PagesToShow.FirstPage)
                End If

                Cursor.Current = Me.Cursor
                blnChangingClientData = False
            End With
        End If

    End Sub


    '------------------------------------------------------------------------
    ' cmdAddClient_Click()
    '   Create a new client.
    '------------------------------------------------------------------------
    Friend Sub cmdAddClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddClient.Click

        ' Set before saving; DataAdd clears it at its end.
        blnChangingClientData = True

        '' save the current client details
        SavePageData()

        '' Create a new client
        DataAdd()
    End Sub

    Private Sub DataAdd()

        Dim msg As String
        Dim r As DataRow
        r = ClientsDataTable.NewRow
        With r
            .BeginEdit()

            ' Picks the first unused name: if "New Client 0001" is already in the list, the
            ' counter moves on and "New Client 0002" is tried.
            Do
                intNewCustomer = intNewCustomer + 1
                msg = ("New Client " & intNewCustomer.ToString("D4"))
            Loop Until cboClient.FindStringExact(msg) = -1

            ' In memory the row is keyed by -1, and the selection and ShowFormData below find the
            ' new row by that value.
            .Item("CustomerID") = -1 ' ID is automatically incremented by database
            .Item("Client") = msg
            .Item("LorroTixID") = LorroTix.getDefaultProductModel
            .Item("CurrentProductIDDetails") = 0
            ' A version of 0 is later replaced by the class's LatestVersion in
            ' cmdAlarmDetails_Click.
            .Item("ProductVersion") = 0

            .Item("CompanyName") = String.Empty
            .Item("Address") = String.Empty
            .Item("City") = String.Empty
            .Item("State") = String.Empty
            .Item("PostCode") = String.Empty
            .Item("Country") = String.Empty
            .Item("State") = String.Empty
            .Item("ContactName") = String.Empty
            .Item("ContactPhone") = String.Empty
            .Item("Fax") = String.Empty
            .Item("Email") = String.Empty
            .Item("AlarmPhone") = String.Empty
            .Item("AlarmPhone2") = String.Empty
            .Item("Notes") = String.Empty
            .EndEdit()
        End With

        blnChangingClientData = True
        ' Unbinds the combo before the row is added, then rebinds it through ClientsLoad.
        ' ClientsLoad clears the guard flag, which the next line sets again.
        cboClient.DataSource = Nothing

        ClientsDataTable.Rows.Add(r)

        ClientsLoad()

        ' Selects the new row by its key and shows its default values.
        cboClient.SelectedValue = CInt(r.Item("CustomerID"))
        ShowFormData()

        '' Insert record in database
        clsDatabase.UpdateInsertDatabaseTable(ClientsDataTable, "tblCustomer")

        ' Hands over to rename mode, with the placeholder name selected ready for typing.
        blnChangingClientData = False
        Me.setClientEdit()
    End Sub


    Private Sub DataDelete()
        Dim r As DataRow
        Dim strVersion As String
        Dim cCust As clsCustomer
        Dim clnProduct As ILorroTix

        cCust = New clsCustomer

        ' Guards the Rows.Find and row access below against an empty table.
        If ClientsDataTable.Rows.Count = 0 Then
            MessageBox.Show("No clients to delete.", "Delete Client", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Get the current details
        cCust.CustomerID = CInt(cboClient.SelectedValue)
        r = ClientsDataTable.Rows.Find(cCust.CustomerID)
        ' The client's name is used only in the confirmation message.
        strVersion = CStr(r.Item("Client"))

        If MessageBox.Show("All " & strVersion & "'s details will be deleted from the database." & vbCrLf & _
            "Are you sure you want to delete this client?", "Delete Client", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            ' Also delete all the other records taht have this customerId
            cCust.CustomerID = CInt(r.Item("CustomerID"))
            ' Deletes the details of the model that actually has stored details
            ' (CurrentProductIdDetails), not the chosen LorroTixID.
            cCust.ProductModel = CInt(r.Item("CurrentProductIdDetails"))
            clnProduct = LorroTix.getProductClass(cCust.ProductModel)
            If Not clnProduct Is Nothing Then
                clnProduct.DeleteProductDetails(cCust)
            End If

            ' The old position is kept so a neighbouring client can be selected after the delete.
            Dim intSelectedIndex As Integer = cboClient.SelectedIndex
            blnChangingClientData = True

            r.Delete()
            ' Delete marks the row, and this call sends that deletion to the database.
            clsDatabase.UpdateDatabaseTable(ClientsDataTable, "SELECT * FROM tblCustomer", clsDatabase.SQLCommands.Delete)

            cboClient.DataSource = Nothing
            ClientsLoad()
            ' Set again because ClientsLoad clears it, so the SelectedIndex assignment below does
            ' not trigger a second ShowFormData.
            blnChangingClientData = True

            If cboClient.Items.Count = 0 Then
                Me.ClearFormData()
            Else
                ' Example: deleting index 4 of 5 leaves 4 items, so the index drops to 3. Deleting
                ' index 1 keeps index 1, which is now the next client.
                If cboClient.Items.Count <= intSelectedIndex Then
                    intSelectedIndex = intSelectedIndex - 1
                End If

                cboClient.SelectedIndex = intSelectedIndex
                ShowFormData()
            End If

            blnChangingClientData = False
        End If

    End Sub

    '------------------------------------------------------------------------
    ' cmdDeleteClient_Click()
    '   Delete the currently selected client.
    '------------------------------------------------------------------------
    Friend Sub cmdDeleteClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteClient.Click
        ' Leaves rename mode without calling UpdateClient and restores the list style.
        If blnEditClientName Then
            blnEditClientName = False
            cboClient.DropDownStyle = ComboBoxStyle.DropDownList
        End If
        ' Writes pending edits before DataDelete sends its delete pass.
        SavePageData()
        DataDelete()
    End Sub


    '------------------------------------------------------------------------
    ' UpdateField(strName, vValue)
    '   Changes the value of the specified field in the data table.
    '------------------------------------------------------------------------
    Private Sub UpdateField(ByVal strFieldName As String, ByVal oValue As Object)
        Dim intCustID As Integer
        Dim r As DataRow

        ' Does nothing when the list is empty.
        If cboClient.Items.Count > 0 Then
            intCustID = CInt(cboClient.SelectedValue)
            r = ClientsDataTable.Rows.Find(intCustID)
            ' Prevents a row edit inside the bound view from redisplaying the form. The change
            ' stays in memory until SavePageData.
            blnChangingClientData = True
            r.BeginEdit()
            r(strFieldName) = oValue
            r.EndEdit()
            blnChangingClientData = False
        End If
    End Sub

    '------------------------------------------------------------------------
    ' setClientEdit()
    '   Name of current client can be updated in list box
    '------------------------------------------------------------------------
    Private Sub setClientEdit()
        blnEditClientName = True
        ' Records the row to rename, since SelectedValue may change while the text is edited.
        intSelectedCustomerID = CInt(cboClient.SelectedValue)
        ' DropDown style makes the combo's text editable; DropDownList does not allow typing.
        cboClient.DropDownStyle = ComboBoxStyle.DropDown
        cboClient.SelectAll()

        ' stop annoying error message
        cboClient.Focus()
    End Sub

    '------------------------------------------------------------------------
    ' UpdateClient()
    '   Update client with name in list box.
    '------------------------------------------------------------------------
    Private Sub UpdateClient()
        ' The typed text is read before the style switch, because DropDownList text can only show
        ' a list item.
        Dim strNewClientName As String = cboClient.Text

        cboClient.DropDownStyle = ComboBoxStyle.DropDownList
        With ClientsDataTable.Rows.Find(intSelectedCustomerID)
            blnChangingClientData = True
            .BeginEdit()
            ' Renaming can move the row in the view, which is sorted by Client.
            .Item("Client") = strNewClientName
            .EndEdit()

            ' Reselects the renamed client at its new sorted position.
            cboClient.SelectedValue = intSelectedCustomerID
            blnChangingClientData = False
            blnEditClientName = False
        End With
    End Sub

    '------------------------------------------------------------------------
    ' cboClient_DropDown()
    '   Save an edited client name before the list opens.
    '------------------------------------------------------------------------
    Private Sub cboClient_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboClient.DropDown
        If blnEditClientName Then
            ' Commits a pending rename before the list opens, so the list shows the new name.
            UpdateClient()
        End If
    End Sub

    Private Sub cboClient_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboClient.SelectionChangeCommitted
        ' Keeps the rename target in step with the user's committed choice.
        intSelectedCustomerID = CInt(cboClient.SelectedValue)
    End Sub

    '------------------------------------------------------------------------
    ' cboClient_SelectedIndexChanged()
    '   Show data for selected client.
    '------------------------------------------------------------------------
    Private Sub cboClient_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboClient.SelectedIndexChanged
        If Not blnChangingClientData Then
            '' need to show the data for the selected client
            ShowFormData()
        End If

    End Sub

    Private Sub cboClient_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboClient.Validated
        ' Commits a pending rename when focus leaves the combo.
        If blnEditClientName Then
            UpdateClient()
        End If
    End Sub

    Private Sub cboClient_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cboClient.MouseDown
        ' A right-click on the client list starts rename mode.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If Not blnEditClientName Then
                Me.setClientEdit()
            End If
        End If
    End Sub

    Private Sub txtProductVersion_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProductVersion.Validated
        Dim intValue As Integer
        If Not IsNumeric(txtProductVersion.Text) Then
            ' Non-numeric text such as "1.2.3" is reset to "0.0", so the conversions below cannot
            ' fail.
            txtProductVersion.Text = "0.0"
        End If
        txtProductVersion.Text = CSng(txtProductVersion.Text).ToString("F1")
        ' Converts to tenths: "2" becomes "2.0" and is stored as 20; "0.0" is stored as 0.
        intValue = CInt(CSng(txtProductVersion.Text) * 10)
        UpdateField("ProductVersion", intValue.ToString)
    End Sub

    Private Sub txtAddress_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.Validated
        UpdateField("Address", txtAddress.Text)
    End Sub

    Private Sub txtAlarmPhone_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlarmPhone.Validated
        UpdateField("AlarmPhone", txtAlarmPhone.Text)
    End Sub

    Private Sub txtAlarmPhone2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAlarmPhone2.Validated
        UpdateField("AlarmPhone2", txtAlarmPhone2.Text)
    End Sub

    Private Sub txtCity_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.Validated
        UpdateField("City", txtCity.Text)
    End Sub

    Private Sub txtCompanyName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCompanyName.Validated
        UpdateField("CompanyName", txtCompanyName.Text)
    End Sub

    Private Sub txtContactName_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContactName.Validated
        UpdateField("ContactName", txtContactName.Text)
    End Sub

    Private Sub txtContactPhone_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContactPhone.Validated
        UpdateField("ContactPhone", txtContactPhone.Text)
    End Sub

    Private Sub txtCountry_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCountry.Validated
        UpdateField("Country", txtCountry.Text)
    End Sub

    Private Sub txtEmail_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Validated
        UpdateField("Email", txtEmail.Text)
    End Sub

    Private Sub txtFax_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFax.Validated
        UpdateField("Fax", txtFax.Text)
    End Sub

    Private Sub txtNotes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.Validated
        UpdateField("Notes", txtNotes.Text)
    End Sub

    Private Sub txtState_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtState.Validated
        UpdateField("State", txtState.Text)
    End Sub

    Private Sub txtPostCode_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPostCode.Validated
        UpdateField("PostCode", txtPostCode.Text)
    End Sub

    Private Sub cboProductType_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProductType.SelectionChangeCommitted
        ' Only a user-committed choice writes LorroTixID. Programmatic changes made by
        ' ShowFormData do not.
        UpdateField("LorroTixID", cboProductType.SelectedValue)
    End Sub

    '----------------------------------------------------------------------------------
    '   Show image according to product type
    '----------------------------------------------------------------------------------
    Private Sub cboProductType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProductType.SelectedValueChanged
        picProduct.Image = LorroTix.getImageProduct(CInt(cboProductType.SelectedValue))
        ' PSTN plus cellular shows "Alarm PSTN Phone:" and the second phone field. PSTN alone
        ' shows "Alarm Phone:". Cellular alone shows only the second field.
        If LorroTix.hasPSTNLine(CInt(cboProductType.SelectedValue)) Then
            lblAlarmPhone.Visible = True
            txtAlarmPhone.Visible = True

            If LorroTix.hasCellular(CInt(cboProductType.SelectedValue)) Then
                lblAlarmPhone.Text = "Alarm PSTN Phone:"
            Else
                lblAlarmPhone.Text = "Alarm Phone:"
            End If
        Else
            lblAlarmPhone.Visible = False
            txtAlarmPhone.Visible = False
        End If

        If LorroTix.hasCellular(CInt(cboProductType.SelectedValue)) Then
            lblAlarmPhone2.Visible = True
            txtAlarmPhone2.Visible = True
        Else
            lblAlarmPhone2.Visible = False
            txtAlarmPhone2.Visible = False
        End If

        ' If both exist alarm pstnphone will appear before the alarm cellular phone
        lblAlarmPhone.Left = lblAlarmPhone2.Right - lblAlarmPhone.Width

    End Sub

    '------------------------------------------------------------------------
    ' SavePageData()
    '   Save any changes of the clients to the database.
    '------------------------------------------------------------------------
    Public Sub SavePageData()


        ' GetChanges returns Nothing when no row is added, modified or deleted, so the database is
        ' not contacted.
        If ClientsDataTable.GetChanges() IsNot Nothing Then
            DataUpdate()
        End If
    End Sub

    Private Sub pageClients_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Saves pending edits when the page is disposed.
        SavePageData()
    End Sub

    Private Sub btnNavFirst_Click(sender As Object, e As EventArgs) Handles btnNavFirst.Click
        If (cboClient.Items.Count) > 0 Then
            ' Changing SelectedIndex fires SelectedIndexChanged, which shows the record. The same
            ' applies to the other navigation buttons.
            cboClient.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnLast_Click(sender As Object, e As EventArgs) Handles btnLast.Click
        If (cboClient.Items.Count) > 0 Then
            cboClient.SelectedIndex = cboClient.Items.Count - 1
        End If
    End Sub

    Private Sub btnNavPrev_Click(sender As Object, e As EventArgs) Handles btnNavPrev.Click
        ' Stops at the first client; no wrap-around.
        If (cboClient.Items.Count) > 0 AndAlso (cboClient.SelectedIndex > 0) Then
            cboClient.SelectedIndex -= 1
        End If
    End Sub

    Private Sub btnNavNext_Click(sender As Object, e As EventArgs) Handles btnNavNext.Click
        ' Stops at the last client; no wrap-around.
        If (cboClient.Items.Count) > 0 AndAlso (cboClient.SelectedIndex < cboClient.Items.Count - 1) Then
            cboClient.SelectedIndex += 1
        End If
    End Sub

    Private Sub txtProductVersion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtProductVersion.KeyPress
        ' Only allow digits and the decimal point
        If e.KeyChar Like "#" OrElse e.KeyChar < " "c OrElse e.KeyChar = "." Then
            Exit Sub ' always allow control keys, numbers, and also the decimal point
        End If
        e.Handled = True ' else, reject
    End Sub

    Private Sub cboProductType_Click(sender As Object, e As EventArgs) Handles cboProductType.Click
        ' Opens the product list on any click, not just on the arrow.
        cboProductType.DroppedDown = True
    End Sub

    Friend Function ClientsExist() As Boolean

        ' False when the list is empty or nothing is selected; callers use it before reading
        ' SelectedValue.
        If cboClient.SelectedItem Is Nothing Then
            ClientsExist = False
        Else
            ClientsExist = True
        End If
    End Function

End Class
