' Builds the on-screen settings display for the V4 medical alarm and keeps that customer's
' settings rows in the database. The brand checks, together with IsCellular and the firmware
' Version, decide the logo, the reset warning, which pages and tree nodes are created, and which
' default values are written. getProductDetailsDisplay first disposes any previous pages through
' CloseProductForms, then builds new ones with setNodes and picks the starting page; closing the
' display saves the pages before RequestCloseProductPages is raised. Database changes are built as
' lists of SQL strings and run in one ExecuteSQLStatements call, and the delete and insert
' builders share a DefaultOptionsOnly flag that must keep them in step. ImportOldDatabaseRecords
' writes default rows for the new customer first, then runs the statements that CopyTableRow and
' CopyTableRows add for each table.
Partial Public Class clsMedicalAlarmV4
    Implements ILorroTix


    ''' <summary>
    ''' Lists every Zensavio V4 variant, covering the plain, Cellular, 2-way, Cellular/PSTN and
    ''' 2-way Cellular/PSTN models, each in Ademco, Contact ID and British DTMF formats.
    ''' </summary>
    Public Shared Function IsZensavio(ByVal ProductModel As LorroTix.ProductModels) As Boolean
        ' Any value not named in this Case, including ProductModels.Unknown and integers cast to
        ' the enum that match no member, falls to Case Else and returns False.
        Select Case ProductModel
            Case LorroTix.ProductModels.ZensavioMedicalAlarmAdemcoV4, LorroTix.ProductModels.ZensavioMedicalAlarmContactIDV4, LorroTix.ProductModels.ZensavioMedicalAlarmBritishDTMFV4, _
                LorroTix.ProductModels.ZensavioMedicalAlarmCellularAdemcoV4, LorroTix.ProductModels.ZensavioMedicalAlarmCellularContactIDV4, LorroTix.ProductModels.ZensavioMedicalAlarmCellularBritishDTMFV4, _
                LorroTix.ProductModels.ZensavioMedicalAlarm2WayAdemcoV4, LorroTix.ProductModels.ZensavioMedicalAlarm2WayContactIDV4, LorroTix.ProductModels.ZensavioMedicalAlarm2WayBritishDTMFV4, _
                LorroTix.ProductModels.ZensavioMedicalAlarmCellularPSTNAdemcoV4, LorroTix.ProductModels.ZensavioMedicalAlarmCellularPSTNContactIDV4, LorroTix.ProductModels.ZensavioMedicalAlarmCellularPSTNBritishDTMFV4, _
                  LorroTix.ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_Ademco, LorroTix.ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_ContactID, LorroTix.ProductModels.ZensavioMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Only Ademco variants are listed for Prireno. A model missing from this list is handled as
    ''' another brand: its Phone row is dropped on reset, and it gets the Zensavio logo and the
    ''' shorter reset warning.
    ''' </summary>
    Public Shared Function IsPrireno(ByVal ProductModel As LorroTix.ProductModels) As Boolean
        ' getProductDetailsDisplay and both SQL builders call this, so adding a model here changes
        ' its logo, reset warning, Phone row handling, tblMedicalAlarmV4 defaults, Timers preset
        ' and Ademco Events preset all at once.
        Select Case ProductModel
            Case LorroTix.ProductModels.PrirenoMedicalAlarmAdemcoV4, _
                LorroTix.ProductModels.PrirenoMedicalAlarmCellularAdemcoV4, _
                LorroTix.ProductModels.PrirenoMedicalAlarm2WayAdemcoV4, _
                LorroTix.ProductModels.PrirenoMedicalAlarmCellularPSTNAdemcoV4, _
                LorroTix.ProductModels.PrirenoMedicalAlarmV4_2Way_CellularPSTN_Ademco
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' MelnoLix has ContactID and British DTMF variants only. MelnoLix models get both phone numbers
    ''' preset when their settings are created.
    ''' </summary>
    Public Shared Function IsMelnoLix(ByVal ProductModel As LorroTix.ProductModels) As Boolean
        ' In AddProductDetailsSQLStatements this check comes before IsPrireno, so a model that
        ' passes it always gets both PhoneNumber columns set.
        Select Case ProductModel
            Case LorroTix.ProductModels.MelnoLixMedicalAlarmContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarmBritishDTMFV4, _
                LorroTix.ProductModels.MelnoLixMedicalAlarmCellularContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarmCellularBritishDTMFV4, _
                LorroTix.ProductModels.MelnoLixMedicalAlarm2WayContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarm2WayBritishDTMFV4, _
                LorroTix.ProductModels.MelnoLixMedicalAlarmCellularPSTNContactIDV4, LorroTix.ProductModels.MelnoLixMedicalAlarmCellularPSTNBritishDTMFV4, _
                LorroTix.ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_ContactID, LorroTix.ProductModels.MelnoLixMedicalAlarmV4_2Way_CellularPSTN_BritishDTMF
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Returns a new pageProductDetails3 each call, filled with fresh pages, so callers must not
    ''' keep the previous control, which CloseProductForms has disposed.
    ''' </summary>
    Friend Function getProductDetailsDisplay(ByVal DataForm As LorroTix.PagesToShow) As Control Implements ILorroTix.getProductDetailsDisplay


        ' The old pages are disposed before new ones are built, so their event handlers do not
        ' stay attached to the replaced instances.
        If MedicalAlarmPages IsNot Nothing Then CloseProductForms()


        ' Assigning the field connects the Handles clauses of CloseProductPages and HangUp to this
        ' new instance.
        MedicalAlarmPages = New pageProductDetails3()
        MedicalAlarmPages.ShowDefaultButton = True

        ' MelnoLix is checked before Prireno. Any model in neither list gets the Zensavio logo.
        If IsMelnoLix(cCustomer.ProductModel) Then
            MedicalAlarmPages.LogoImage = My.Resources.MelnoLixLogo40H
        ElseIf IsPrireno(cCustomer.ProductModel) Then
            MedicalAlarmPages.LogoImage = My.Resources.PrirenoLogo40H
        Else
            MedicalAlarmPages.LogoImage = My.Resources.ZensavioLogo40
        End If

        MedicalAlarmPages.ProductImage = My.Resources.MediAlarmV4_40H


        ' setNodes needs the form to exist, and the tree it builds must be in place before
        ' SelectedPage is set below.
        setNodes(MedicalAlarmPages)

        MedicalAlarmPages.lblProductName.Text = LorroTix.ProductTypeText(cCustomer.ProductModel)
        ' Version holds tenths, so for example Version 21 becomes 2.1 and shows as "Version 2.1";
        ' the "F1" format keeps one decimal, so 20 shows as "2.0".
        MedicalAlarmPages.lblProductVersion.Text = "Version " + CSng(cCustomer.Version / 10).ToString("F1")
        ' The Hang Up button is shown only while the customer is connected; pressing it reaches
        ' HangUp through RequestHangup.
        MedicalAlarmPages.ShowHangUpButton = cCustomer.Connected

        ' The 3G notice appears for cellular models at Version 20 or later, the same threshold at
        ' which AddProductDetailsSQLStatements switches to the newer Cellular defaults.
        If IsPrireno(cCustomer.ProductModel) Then
            If IsCellular(cCustomer.ProductModel) AndAlso cCustomer.Version >= 20 Then
                ' The Prireno text names Client Account Number and Phone Numbers because a
                ' Prireno reset keeps the Phone row. Other brands lose that row, so their text
                ' lists Radio Devices only.
                MedicalAlarmPages.DefaultMessage = "All Options will be set to Default Values except for Client Account Number, Phone Numbers and Radio Devices." & vbNewLine & _
              "Cellular defaults are for products with a 3G module. If product has a 2G module then it may not function correctly with these values. For 2G modules you should receive data from panel instead." & vbNewLine & _
              "Are you sure you want to continue?"
            Else
                MedicalAlarmPages.DefaultMessage = "All Options will be set to Default Values except for Client Account Number, Phone Numbers and Radio Devices." & vbNewLine & _
              "Are you sure you want to continue?"
            End If
        Else
            If IsCellular(cCustomer.ProductModel) AndAlso cCustomer.Version >= 20 Then
                MedicalAlarmPages.DefaultMessage = "All Options will be set to Default Values except Radio Devices." & vbNewLine & _
                "Cellular defaults are for products with a 3G module. If product has a 2G module then it may not function correctly with these values. For 2G modules you should receive data from panel instead." & vbNewLine & _
                "Are you sure you want to continue?"
            Else
                MedicalAlarmPages.DefaultMessage = "All Options will be set to Default Values except Radio Devices." & vbNewLine & _
           "Are you sure you want to continue?"
            End If

        End If

        ' FirstPage opens the Phone node that setNodes created for this model, so these keys must
        ' match the NodeKey strings there. A cellular model has no "PhoneReports" node, and a
        ' non-cellular model has no "ClientPhoneServer" node. Any other DataForm value leaves
        ' SelectedPage unset.
        Select Case DataForm
            Case LorroTix.PagesToShow.FirstPage
                If IsCellular(cCustomer.ProductModel) Then
                    MedicalAlarmPages.SelectedPage = "ClientPhoneServer"
                Else
                    MedicalAlarmPages.SelectedPage = "PhoneReports"
                End If

            Case LorroTix.PagesToShow.CurrentPage
                ' Reopens the page key held in strCurrentPage, which is assumed to name a node
                ' that exists in the rebuilt tree.
                MedicalAlarmPages.SelectedPage = strCurrentPage
        End Select

        Return MedicalAlarmPages
    End Function

    ''' <summary>
    ''' Creates one page control per settings area and arranges them in the form's tree. Nodes
    ''' appear in the order they are added. The model and Version decide which Phone page, Timers
    ''' page, Cellular and Report pages and Events History node exist.
    ''' </summary>
    Private Sub setNodes(ByVal ProductForm As pageProductDetails3)
        'General Form Item
        MedicalAlarmPreferences = New pageMedicalAlarmV4Preferences
        MedicalAlarmRadioDevices = New pageMedicalAlarmV4RadioDevices
        MedicalAlarmEvents = New pageMedicalAlarmV4Events
        MedicalAlarmDoorbellTunes = New pageMedicalAlarmV4Melody
        MedicalAlarmIO = New pageMedicalAlarmV4IO
        MedicalAlarmSystem = New pageMedicalAlarmV4System
        ' Timers version thresholds differ by type. Cellular models need Version 19 or later,
        ' others need Version 21 or later. For example, a cellular unit at 19 gets TimersV2_1 and
        ' Events History, while a non-cellular unit at 19 gets the older Timers page and no
        ' history node.
        Dim timersAvailable As Boolean = False
        If IsCellular(cCustomer.ProductModel) Then
            If cCustomer.Version >= 19 Then
                timersAvailable = True
                MedicalAlarmTimersV2_1 = New pageMedicalAlarmV4TimersV2_1
                MedicalAlarmEventsHistory = New pageMedicalAlarmV4EventHistory
            Else
                MedicalAlarmTimers = New pageMedicalAlarmV4Timers
                ' Setting this to Nothing is what makes the EventsHistory node below be skipped.
                MedicalAlarmEventsHistory = Nothing
            End If
        Else
            If cCustomer.Version >= 21 Then
                timersAvailable = True
                MedicalAlarmTimersV2_1 = New pageMedicalAlarmV4TimersV2_1
                MedicalAlarmEventsHistory = New pageMedicalAlarmV4EventHistory
            Else
                MedicalAlarmTimers = New pageMedicalAlarmV4Timers
                MedicalAlarmEventsHistory = Nothing
            End If

        End If
        MedicalAlarmDaylightSaving = New pageMedicalAlarmV4DaylightSaving
        MedicalAlarmTime = New pageMedicalAlarmV4Time(Me)
        MedicalAlarmStatus = New pageMedicalAlarmV4Status
        MedicalAlarmRemoteControl = New pageMedicalAlarmV4RemoteControl

        ' The image keys added here must match the ImageKey strings passed to NewTreeNode below,
        ' for example "Phone", "Transmit" and "MobilePhone".
        Dim ProjectImageList As New System.Windows.Forms.ImageList
        ProjectImageList.ColorDepth = Windows.Forms.ColorDepth.Depth32Bit
        ProjectImageList.ImageSize = New System.Drawing.Size(16, 16)
        ProjectImageList.Images.Add("Options", My.Resources.Options16)
        ProjectImageList.Images.Add("ProductOptions", My.Resources.ProgramIcon)
        ProjectImageList.Images.Add("Phone", My.Resources.Phone16B)
        ProjectImageList.Images.Add("Report", My.Resources.Report16)
        ProjectImageList.Images.Add("Time", My.Resources.Clock16)
        ProjectImageList.Images.Add("Sun", My.Resources.Sun16)
        ProjectImageList.Images.Add("IO", My.Resources.IO16)
        ProjectImageList.Images.Add("Timer", My.Resources.Timer16)
        ProjectImageList.Images.Add("Note", My.Resources.NoteB16)
        ProjectImageList.Images.Add("Transmit", My.Resources.Transmit16)
        ProjectImageList.Images.Add("Event", My.Resources.Events16)
        ProjectImageList.Images.Add("Level", My.Resources.Levels16)
        ProjectImageList.Images.Add("MobilePhone", My.Resources.MobilePhone16)
        ProjectImageList.Images.Add("History", My.Resources.ClockHistory16)
        ProductForm.TreeImageList = ProjectImageList


        Dim OptionsNodes As New Generic.List(Of TreeNode)
        Dim ProductOptionsNodes As New Generic.List(Of TreeNode)

        OptionsNodes.Clear()
        ProductOptionsNodes.Clear()

        ' Only one of the two Phone pages is created, so only one of MedicalAlarmClientPhoneServer
        ' and MedicalAlarmPhone is set on a given build.
        If IsCellular(cCustomer.ProductModel) Then
            MedicalAlarmClientPhoneServer = New pageMedicalAlarmV4ClientPhoneServer
            ProductOptionsNodes.Add(NewTreeNode("ClientPhoneServer", "Client / Phone / Server", MedicalAlarmClientPhoneServer, "Phone"))

        Else
            MedicalAlarmPhone = New pageMedicalAlarmV4Phone
            ProductOptionsNodes.Add(NewTreeNode("PhoneReports", "Client / Phone / Reports", MedicalAlarmPhone, "Phone"))
        End If

        ProductOptionsNodes.Add(NewTreeNode("RadioDevices", "Radio Devices", MedicalAlarmRadioDevices, "Transmit"))
        ProductOptionsNodes.Add(NewTreeNode("InputOutput", "Input / Output", MedicalAlarmIO, "IO"))
        ' Uses the overload without an image key, so this node gets no ImageKey or
        ' SelectedImageKey.
        ProductOptionsNodes.Add(NewTreeNode("Preferences", "Preferences", MedicalAlarmPreferences))
        ProductOptionsNodes.Add(NewTreeNode("Events", "Events", MedicalAlarmEvents, "Event"))
        ProductOptionsNodes.Add(NewTreeNode("System", "System", MedicalAlarmSystem, "Level"))
        ' Cellular and Report nodes exist only for models IsCellular accepts, matching the Server
        ' and Cellular tables the SQL builders handle only for those models.
        If IsCellular(cCustomer.ProductModel) Then
            MedicalAlarmCellular = New pageMedicalAlarmV4Cellular
            ProductOptionsNodes.Add(NewTreeNode("Cellular", "Cellular", MedicalAlarmCellular, "MobilePhone"))
        End If
        ProductOptionsNodes.Add(NewTreeNode("DaylightSaving", "Daylight Saving", MedicalAlarmDaylightSaving, "Sun"))
        ' Both branches use the node key "Timers", so page selection by key works whichever Timers
        ' page was built.
        If timersAvailable Then
            ProductOptionsNodes.Add(NewTreeNode("Timers", "Timers", MedicalAlarmTimersV2_1, "Timer"))
        Else
            ProductOptionsNodes.Add(NewTreeNode("Timers", "Timers", MedicalAlarmTimers, "Timer"))

        End If
        If IsCellular(cCustomer.ProductModel) Then
            MedicalAlarmReport = New pageMedicalAlarmV4Report
            ProductOptionsNodes.Add(NewTreeNode("Report", "Report", MedicalAlarmReport, "Report"))

        End If
        ProductOptionsNodes.Add(NewTreeNode("Melody", "Melody", MedicalAlarmDoorbellTunes, "Note"))

        ' The parent node has no page of its own (Tag is Nothing), and the product pages become
        ' its children in list order.
        OptionsNodes.Add(NewTreeNodeWithChildren("ProductOptions", "Product Options", Nothing, ProductOptionsNodes.ToArray, "ProductOptions"))
        OptionsNodes.Add(NewTreeNode("Time", "Set Time & Date", MedicalAlarmTime, "Time"))
        If MedicalAlarmEventsHistory IsNot Nothing Then OptionsNodes.Add(NewTreeNode("EventsHistory", "Events History", MedicalAlarmEventsHistory, "History"))

        ' The tree has up to three top-level entries: Product Options, Set Time & Date and, when
        ' history is available, Events History.
        ProductForm.TreeNodes = OptionsNodes.ToArray
    End Sub

    ''' <summary>
    ''' Name is the key that SelectedPage values refer to, and Tag carries the page control for the
    ''' node. SelectedImageKey is set to the same key so the icon does not change when the node is
    ''' selected.
    ''' </summary>
    Private Function NewTreeNode(ByVal NodeKey As String, ByVal NodeText As String, ByVal Page As Control, ByVal ImageKey As String) As TreeNode
        Return New TreeNode(NodeText) With {.Name = NodeKey, .Tag = Page, _
                                    .ImageKey = ImageKey, _
                                    .SelectedImageKey = ImageKey}

    End Function

    ''' <summary>
    ''' Same as the overload above but leaves both image keys unset.
    ''' </summary>
    Private Function NewTreeNode(ByVal NodeKey As String, ByVal NodeText As String, ByVal Page As Control) As TreeNode
        Return New TreeNode(NodeText) With {.Name = NodeKey, .Tag = Page}

    End Function

    ''' <summary>
    ''' Builds a node whose children are passed in already made, with the same key, tag and image
    ''' rules as NewTreeNode.
    ''' </summary>
    Private Function NewTreeNodeWithChildren(ByVal NodeKey As String, ByVal NodeText As String, ByVal Page As Control, ByVal Children() As TreeNode, ByVal ImageKey As String) As TreeNode
        Return New TreeNode(NodeText, Children) With {.Name = NodeKey, .Tag = Page, _
                                    .ImageKey = ImageKey, _
                                    .SelectedImageKey = ImageKey}
    End Function

    ''' <summary>
    ''' Every page is disposed first and only then are the fields cleared, so no page is left
    ''' undisposed. The Nothing checks make repeat calls, and fields never created for this model,
    ''' harmless.
    ''' </summary>
    Friend Sub CloseProductForms() Implements ILorroTix.CloseProductForms
        'Clear Definitions
        If MedicalAlarmPages IsNot Nothing Then
            MedicalAlarmPages.Parent = Nothing 'Must do this otherwise Product Details tempDisplay 
        End If
        'Must be disposed of before creating again so that the event handlers are removed.
        If MedicalAlarmPhone IsNot Nothing Then MedicalAlarmPhone.Dispose()
        If MedicalAlarmClientPhoneServer IsNot Nothing Then MedicalAlarmClientPhoneServer.Dispose()

        If MedicalAlarmReport IsNot Nothing Then MedicalAlarmReport.Dispose()
        If MedicalAlarmPreferences IsNot Nothing Then MedicalAlarmPreferences.Dispose()
        If MedicalAlarmRadioDevices IsNot Nothing Then MedicalAlarmRadioDevices.Dispose()
        If MedicalAlarmEvents IsNot Nothing Then MedicalAlarmEvents.Dispose()
        If MedicalAlarmDoorbellTunes IsNot Nothing Then MedicalAlarmDoorbellTunes.Dispose()
        If MedicalAlarmIO IsNot Nothing Then MedicalAlarmIO.Dispose()
        If MedicalAlarmSystem IsNot Nothing Then MedicalAlarmSystem.Dispose()
        If MedicalAlarmCellular IsNot Nothing Then MedicalAlarmCellular.Dispose()
        'Dispose everything first then set to nothing
        If MedicalAlarmTimers IsNot Nothing Then MedicalAlarmTimers.Dispose()
        If MedicalAlarmTimersV2_1 IsNot Nothing Then MedicalAlarmTimersV2_1.Dispose()
        If MedicalAlarmRemoteControl IsNot Nothing Then MedicalAlarmRemoteControl.Dispose()
        If MedicalAlarmStatus IsNot Nothing Then MedicalAlarmStatus.Dispose()
        If MedicalAlarmDaylightSaving IsNot Nothing Then MedicalAlarmDaylightSaving.Dispose()
        If MedicalAlarmTime IsNot Nothing Then MedicalAlarmTime.Dispose()
        ' The container is disposed after the pages it held in its tree.
        If MedicalAlarmPages IsNot Nothing Then MedicalAlarmPages.Dispose()
        If MedicalAlarmEventsHistory IsNot Nothing Then MedicalAlarmEventsHistory.Dispose()

        ' Clearing the fields after disposal stops later calls from touching disposed controls. It
        ' also lets getProductDetailsDisplay see MedicalAlarmPages as Nothing and skip a second
        ' close.
        MedicalAlarmPhone = Nothing
        MedicalAlarmClientPhoneServer = Nothing
        MedicalAlarmReport = Nothing
        MedicalAlarmPreferences = Nothing
        MedicalAlarmRadioDevices = Nothing
        MedicalAlarmEvents = Nothing
        MedicalAlarmDoorbellTunes = Nothing
        MedicalAlarmIO = Nothing
        MedicalAlarmSystem = Nothing
        MedicalAlarmCellular = Nothing
        MedicalAlarmTimers = Nothing
        MedicalAlarmTimersV2_1 = Nothing
        MedicalAlarmRemoteControl = Nothing
        MedicalAlarmStatus = Nothing
        MedicalAlarmDaylightSaving = Nothing
        MedicalAlarmTime = Nothing

        MedicalAlarmPages = Nothing

    End Sub

    ''' <summary>
    ''' Page contents are written through UpdateDatabaseFromPages before the close request is
    ''' raised, so anything that closes the display in response sees the saved data.
    ''' </summary>
    Friend Sub CloseProductPages() Handles MedicalAlarmPages.RequestCloseProductDetails

        UpdateDatabaseFromPages()
        RaiseEvent RequestCloseProductPages()

    End Sub

    ''' <summary>
    ''' Forwards the pages' hang-up request to this class's own listeners without other action.
    ''' </summary>
    Friend Sub HangUp() Handles MedicalAlarmPages.RequestHangup
        RaiseEvent RequestHangUp()
    End Sub

    ''' <summary>
    ''' While the customer's model is Unknown, the first ID passed in is adopted as the model. After
    ''' that, only a matching ID is returned, and any other ID gives Unknown without changing the
    ''' model. For example, with model Unknown, MatchProductID(5) sets the model to 5 and returns
    ''' it, and a later MatchProductID(6) returns Unknown. CType accepts any integer, even one that
    ''' names no enum member.
    ''' </summary>
    Friend Function MatchProductID(ByVal intProductID As Integer) As LorroTix.ProductModels Implements ILorroTix.MatchProductID
        Dim ReturnProductModel As LorroTix.ProductModels
        Dim ProductID As LorroTix.ProductModels = CType(intProductID, LorroTix.ProductModels)


        If cCustomer.ProductModel = LorroTix.ProductModels.Unknown Then
            cCustomer.ProductModel = ProductID
        End If

        If cCustomer.ProductModel = ProductID Then
            ReturnProductModel = ProductID
        Else
            ReturnProductModel = LorroTix.ProductModels.Unknown
        End If

        Return ReturnProductModel
    End Function

    ''' <summary>
    ''' A full removal: the flag is False, so the Radio and Phone rows are deleted too. Returns the
    ''' result of running all statements in one ExecuteSQLStatements call.
    ''' </summary>
    Friend Function DeleteProductDetails(ByVal CustomerProductDetails As clsCustomer) As Boolean Implements ILorroTix.DeleteProductDetails

        Dim SQLList As New Generic.List(Of String)

        DeleteProductDetailsSQLStatements(CustomerProductDetails, SQLList, False)
        Return clsDatabase.ExecuteSQLStatements(SQLList)

    End Function


    ''' <summary>
    ''' Builds the DELETE list for one customer. With DefaultOptionsOnly True it keeps the Radio
    ''' row, and for Prireno models the Phone row too, which is what the reset warnings in
    ''' getProductDetailsDisplay promise. AddProductDetailsSQLStatements re-inserts each table
    ''' deleted here under the same flag, except tblMedicalAlarmV4EventHistory, which is only
    ''' deleted.
    ''' </summary>
    Friend Sub DeleteProductDetailsSQLStatements(ByVal CustomerProductDetails As clsCustomer, ByVal SQLList As Generic.List(Of String), ByVal DefaultOptionsOnly As Boolean)

        ' The ID is joined into each statement as text, so every DELETE targets only this
        ' customer's rows.
        Dim CustomerID As String = CustomerProductDetails.CustomerID.ToString


        SQLList.Add("DELETE from tblMedicalAlarmV4 WHERE CustomerID = " + CustomerID)
        SQLList.Add("DELETE from tblMedicalAlarmV4Preferences WHERE CustomerID = " + CustomerID)
        SQLList.Add("DELETE from tblMedicalAlarmV4Timers WHERE CustomerID = " + CustomerID)
        SQLList.Add("DELETE from tblMedicalAlarmV4Events WHERE CustomerID = " + CustomerID)
        ' Radio devices survive a reset to defaults and are deleted only on a full removal, as the
        ' reset warnings say.
        If Not DefaultOptionsOnly Then SQLList.Add("DELETE from tblMedicalAlarmV4Radio WHERE CustomerID = " + CustomerID)

        ' On reset, Prireno keeps its Phone row, while every other brand has the row deleted and
        ' re-inserted by AddProductDetailsSQLStatements.
        If IsPrireno(CustomerProductDetails.ProductModel) Then
            If DefaultOptionsOnly = False Then SQLList.Add("DELETE from tblMedicalAlarmV4Phone WHERE CustomerID = " + CustomerID)
        Else
            SQLList.Add("DELETE from tblMedicalAlarmV4Phone WHERE CustomerID = " + CustomerID)
        End If


        ' Server and Cellular rows are deleted only for models IsCellular accepts, matching the
        ' insert block at the end of AddProductDetailsSQLStatements.
        If IsCellular(CustomerProductDetails.ProductModel) Then
            SQLList.Add("DELETE from tblMedicalAlarmV4Server WHERE CustomerID = " + CustomerID)
            SQLList.Add("DELETE from tblMedicalAlarmV4Cellular WHERE CustomerID = " + CustomerID)
        End If
        SQLList.Add("DELETE from tblMedicalAlarmV4DaylightSaving WHERE CustomerID = " + CustomerID)
        SQLList.Add("DELETE from tblMedicalAlarmV4Status WHERE CustomerID = " + CustomerID)
        SQLList.Add("DELETE from tblMedicalAlarmV4EventHistory WHERE CustomerID = " + CustomerID)


    End Sub

    ''' <summary>
    ''' Writes a complete fresh set of rows for a new customer, Radio and Phone included, in one
    ''' ExecuteSQLStatements call, and returns its result.
    ''' </summary>
    Friend Function AddProductDetails(ByVal CustomerProductDetails As clsCustomer) As Boolean Implements ILorroTix.AddProductDetails

        Dim SQLList As New Generic.List(Of String)

        AddProductDetailsSQLStatements(CustomerProductDetails, SQLList, False)
        Return clsDatabase.ExecuteSQLStatements(SQLList)

    End Function

    ''' <summary>
    ''' Writes one default row per settings table for the customer. The Radio and Prireno Phone
    ''' skips must stay in step with DeleteProductDetailsSQLStatements, or a reset leaves a table
    ''' with no row or a second row for the same CustomerID.
    ''' </summary>
    Private Sub AddProductDetailsSQLStatements(ByVal CustomerProductDetails As clsCustomer, ByVal SQLList As Generic.List(Of String), ByVal DefaultOptionsOnly As Boolean)

        Dim CustomerID As String

        CustomerID = CustomerProductDetails.CustomerID.ToString

        ' The Phone row has three cases. MelnoLix always gets both numbers preset, Prireno gets an
        ' empty row only on a full add, and other models always get an empty row.
        If IsMelnoLix(CustomerProductDetails.ProductModel) Then
            ' Inserted regardless of DefaultOptionsOnly, because the Phone row of non-Prireno
            ' models is always deleted on reset.
            SQLList.Add("INSERT INTO tblMedicalAlarmV4Phone (CustomerID, PhoneNumber1, PhoneNumber2) VALUES (" + CustomerID + ", '1300555010', '1300555010')")
        ElseIf IsPrireno(CustomerProductDetails.ProductModel) Then
            ' On a Prireno reset the Phone row was not deleted, so inserting here would add a
            ' second row for the customer.
            If Not DefaultOptionsOnly Then SQLList.Add("INSERT INTO tblMedicalAlarmV4Phone (CustomerID) VALUES (" + CustomerID + ")")
        Else
            SQLList.Add("INSERT INTO tblMedicalAlarmV4Phone (CustomerID) VALUES (" + CustomerID + ")")
        End If

        ' Columns not named in an INSERT take the table's column defaults. Prireno therefore sets
        ' three extra report columns, and every model sets SystemMicrophoneSensitivity,
        ' SystemSpeakerVolume and ReportMode.
        If IsPrireno(CustomerProductDetails.ProductModel) Then
            SQLList.Add("INSERT INTO tblMedicalAlarmV4 (CustomerID, ReportMainsFailDelay, ReportMainsFailRepeat, ReportLowBatteryMainUnit, SystemMicrophoneSensitivity, SystemSpeakerVolume, ReportMode) VALUES (" + CustomerID + ", 2, 24, 2, 2, 4, 8)")
        Else
            SQLList.Add("INSERT INTO tblMedicalAlarmV4 (CustomerID, SystemMicrophoneSensitivity, SystemSpeakerVolume, ReportMode) VALUES (" + CustomerID + ", 2, 4, 8)")
        End If

        ' Only models IsSecurity accepts get PreferencesUnitButtons preset; others take the table
        ' defaults.
        If IsSecurity(CustomerProductDetails.ProductModel) Then
            SQLList.Add("INSERT INTO tblMedicalAlarmV4Preferences (CustomerID, PreferencesUnitButtons) VALUES (" + CustomerID + ", 13)")
        Else
            SQLList.Add("INSERT INTO tblMedicalAlarmV4Preferences (CustomerID) VALUES (" + CustomerID + ")")
        End If

        ' Paired with the Radio DELETE guarded by the same flag, so a reset neither loses the
        ' Radio row nor duplicates it.
        If Not DefaultOptionsOnly Then SQLList.Add("INSERT INTO tblMedicalAlarmV4Radio (CustomerID) VALUES (" + CustomerID + ")")
        ' Only Prireno presets the system-call and test-call timer columns; every other model gets
        ' a row of column defaults.
        If IsPrireno(CustomerProductDetails.ProductModel) Then
            SQLList.Add("INSERT INTO tblMedicalAlarmV4Timers (CustomerID, TimersSystemCall1Day, TimersSystemCall1Hour, TimersSystemCall1Minute, TimersSystemCall2Day, TimersSystemCall2Hour, TimersSystemCall2Minute, TimersSystemCall3Day, TimersSystemCall3Hour, TimersSystemCall3Minute, TimersSystemCall4Day, TimersSystemCall4Hour, TimersSystemCall4Minute, TimersSystemInterval, TimersTestCall1Day, TimersTestCall1Hour, TimersTestCall1Minute) VALUES (" + CustomerID + ", 7, 6, 00, 7, 8, 45, 7, 9, 45, 7, 10, 45, 240, 255, 255, 255)")

        Else
            SQLList.Add("INSERT INTO tblMedicalAlarmV4Timers (CustomerID) VALUES (" + CustomerID + ")")
        End If
        ' EventsLineFail is 1 for cellular models and 3 otherwise, and every Events branch below
        ' writes it. For example, a cellular Contact ID model gets EventsLineFail 1.
        Dim eventsLineFail As Integer
        If (IsCellular(CustomerProductDetails.ProductModel)) Then
            eventsLineFail = 1
        Else
            eventsLineFail = 3
        End If
        ' The format checks are tried in order and the first match wins. A model that none of
        ' IsContactID, IsBritishDTMF or IsAdemco accepts gets no Events row.
        If IsContactID(CustomerProductDetails.ProductModel) Then
            SQLList.Add("INSERT INTO tblMedicalAlarmV4Events (CustomerID, EventsAutoExclude, EventsTrouble , EventsArm, EventsTroubleReports, EventsArmReports, EventsLineFail) VALUES (" + CustomerID + ", 87, 87, 07, 48, 48, " & eventsLineFail.ToString & ")")
        ElseIf IsBritishDTMF(CustomerProductDetails.ProductModel) Then
            SQLList.Add("INSERT INTO tblMedicalAlarmV4Events (CustomerID, EventsHelpAlarm, EventsCallAlarm, EventsAutoExclude, EventsLowBattery, EventsMainsFail, EventsSupervision, EventsInactivity, EventsLineFail) VALUES (" + CustomerID + ", 115, 115, 81, 51, 51, 83, 83, " & eventsLineFail.ToString & ")")
        ElseIf IsAdemco(CustomerProductDetails.ProductModel) Then
            ' Prireno Ademco models get the full Events preset. Other Ademco models get only
            ' EventsLineFail.
            If IsPrireno(CustomerProductDetails.ProductModel) Then
                'Fist Time Only
                SQLList.Add("INSERT INTO tblMedicalAlarmV4Events (CustomerID, EventsHelpAlarm, EventsCallAlarm, EventsAutoExclude, EventsLowBattery, EventsMainsFail, EventsSupervision, EventsInactivity, EventsLineFail) VALUES (" + CustomerID + ", 115, 115, 81, 52, 55, 83, 83, " & eventsLineFail.ToString & ")")
            Else
                ' Non-Prireno Ademco models set only EventsLineFail and leave the other Events
                ' columns at the table defaults.
                SQLList.Add("INSERT INTO tblMedicalAlarmV4Events (CustomerID, EventsLineFail) VALUES (" + CustomerID + ", " & eventsLineFail.ToString & ")")
            End If
        End If


        ' DaylightSaving and Status rows are written for every model, matching their unconditional
        ' DELETEs.
        SQLList.Add("INSERT INTO tblMedicalAlarmV4DaylightSaving (CustomerID)  VALUES (" + CustomerID + ")")
        SQLList.Add("INSERT INTO tblMedicalAlarmV4Status (CustomerID) VALUES (" + CustomerID + ")")

        ' The Server row always uses defaults. The Cellular values depend on Version: for example,
        ' Version 19 writes 2, 127, 3 and Version 20 writes 0, 136, 16, the same threshold as the
        ' 3G notice in the reset warning.
        If IsCellular(CustomerProductDetails.ProductModel) Then
            SQLList.Add("INSERT INTO tblMedicalAlarmV4Server (CustomerID) VALUES (" + CustomerID + ")")

            If CustomerProductDetails.Version >= 20 Then
                SQLList.Add("INSERT INTO tblMedicalAlarmV4Cellular (CustomerID, CellularOutLevel, CellularOutAttenuation, CellularSidetoneGain) VALUES (" + CustomerID + ", 0, 136, 16)")
            Else
                SQLList.Add("INSERT INTO tblMedicalAlarmV4Cellular (CustomerID, CellularOutLevel, CellularOutAttenuation, CellularSidetoneGain) VALUES (" + CustomerID + ", 2, 127, 3)")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Two batches run on connections opened once. The first writes a full set of default rows for
    ''' the new customer, and the second holds whatever the CopyTableRow and CopyTableRows calls
    ''' add. The function returns the second batch's result.
    ''' </summary>
    Public Function ImportOldDatabaseRecords(ByVal DatabaseImport As clsDatabaseImport) As Boolean Implements ILorroTix.ImportOldDatabaseRecords

        Dim SQLList As New Generic.List(Of String)

        AddProductDetailsSQLStatements(DatabaseImport.NewCustomerProductDetails, SQLList, False)

        ' Connections are opened before the first batch and stay open until both batches have run.
        DatabaseImport.OpenConnections()
        DatabaseImport.ExecuteSQLStatements(SQLList)

        ' The list is emptied so the default INSERTs are not run again with the copy statements.
        SQLList.Clear()

        DatabaseImport.CopyTableRow(SQLList, "tblMedicalAlarmV4")
        DatabaseImport.CopyTableRow(SQLList, "tblMedicalAlarmV4Phone")
        DatabaseImport.CopyTableRow(SQLList, "tblMedicalAlarmV4Radio")
        DatabaseImport.CopyTableRow(SQLList, "tblMedicalAlarmV4Preferences")
        DatabaseImport.CopyTableRow(SQLList, "tblMedicalAlarmV4Timers")
        DatabaseImport.CopyTableRow(SQLList, "tblMedicalAlarmV4Events")
        DatabaseImport.CopyTableRow(SQLList, "tblMedicalAlarmV4DaylightSaving")
        ' Event history is the only table copied with CopyTableRows and a key column. No default
        ' row is inserted for it beforehand, so the copied rows are all it will contain.
        DatabaseImport.CopyTableRows(SQLList, "tblMedicalAlarmV4EventHistory", "EventHistoryNumber")
        DatabaseImport.CopyTableRow(SQLList, "tblMedicalAlarmV4Status")
        ' Server and Cellular rows are copied only for models IsCellular accepts, the same
        ' condition under which default rows were inserted for them.
        If IsCellular(DatabaseImport.NewCustomerProductDetails.ProductModel) Then
            DatabaseImport.CopyTableRow(SQLList, "tblMedicalAlarmV4Server")
            DatabaseImport.CopyTableRow(SQLList, "tblMedicalAlarmV4Cellular")

        End If

        ImportOldDatabaseRecords = DatabaseImport.ExecuteSQLStatements(SQLList)
        ' Connections are closed after the copy batch's result has been stored as the return
        ' value.
        DatabaseImport.CloseConnections()
    End Function

End Class
