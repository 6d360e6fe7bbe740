' The main window of the program. On load it upgrades saved settings and asks for the database
' password when one is stored. Only if that succeeds does it set up the serial port and show the
' clients page in pnlDisplay. pnlDisplay then swaps between the clients page, a transfer page
' (pageUDLoad) and product detail controls supplied by the ILorroTix panel chosen on the clients
' page. Panel events start transfers, hang up or close the product pages. Transfer completion
' decides which page comes next, and once the link is down it closes the port and disposes the
' transfer page. Serial data and pin changes arrive on the port's worker thread and are passed to
' the UI thread with BeginInvoke before reaching the transfer page.
Option Strict Off
Option Explicit On

Imports System.IO.Ports

Public Class frmMain

    ''' <summary>
    ''' Created in frmMain_Load only after the password check passes; the Comm Port menu handlers
    ''' use it.
    ''' </summary>
    Dim SerialPortController As clsSerialPortController

    ''' <summary>
    ''' Created once on load and kept for the life of the form; it is only hidden or shown, never
    ''' disposed here.
    ''' </summary>
    Private WithEvents ClientsPage As PageClients

    ''' <summary>
    ''' Created on the first transfer request and reused while connected. UpDownLoadComplete
    ''' disposes it and sets it to Nothing once the link is down. Hang-up, data and pin handlers
    ''' treat Nothing as "no transfer page, nothing to do".
    ''' </summary>
    Private WithEvents UDLControl As pageUDLoad

    ''' <summary>
    ''' Set from the panel the clients page asks to display; its events drive transfers, hang-up and
    ''' closing of the product pages.
    ''' </summary>
    Private WithEvents cAlarmPanel As ILorroTix

    ''' <summary>
    ''' Set by CloseProductDetails when a hang-up is started only to leave the product pages.
    ''' UpDownLoadComplete then returns to the clients page instead of a product page, and clears
    ''' the flag.
    ''' </summary>
    Dim blnClosingProductPages As Boolean
    ''' <summary>
    ''' Created by whichever print menu item is used first, then shared by page setup, preview and
    ''' print.
    ''' </summary>
    Dim FormPrinter As PrintForm

#Region "Form load"

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Me.Text = My.Application.Info.Title + "  V" + _
                  My.Application.Info.Version.Major.ToString + "." + _
                  My.Application.Info.Version.Minor.ToString + "." + _
                  My.Application.Info.Version.Build.ToString

        'update/upgrade settings as appropriate. This commonly needs to happen if the application has been updated (i.e. upgraded)
        'so the settings need to come from the previous version of the app, so that they are preserved from the previous version
        '(e.g. the settings are not upgraded from the last reset defaults i.e. applciation.exe.config
        If My.Settings.CallUpgrade Then
            ' Clearing the flag and saving it means the copy from the previous settings runs only
            ' on the first start that finds the flag set.
            My.Settings.Upgrade()
            My.Settings.CallUpgrade = False
            My.Settings.Save()
        End If

        ' When the password is refused the form closes before the serial controller or clients
        ' page exist, so nothing later in this method runs.
        If CheckPasswordOK() Then

            SerialPortController = New clsSerialPortController
            ' The controller is handed the port, the menu combo box and the status label it fills.
            SerialPortController.SetUpSerialPorts(SerialPort1, mnuSerialPortcboCommPort, StatusBarComPort)

            ClientsPage = New PageClients
            ClientsPage.Dock = DockStyle.Fill
            pnlDisplay.Controls.Add(ClientsPage)


            DisplayClientPage(True)

            CloseStartUpForm()

        Else
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Display True shows the clients page and its client and database file menu items, and hides
    ''' the Database item. False does the reverse, so the Database item becomes the way back to the
    ''' client list.
    ''' </summary>
    Private Sub DisplayClientPage(Display As Boolean)

        ' Layout is suspended so the visibility and menu changes are laid out once, at
        ' ResumeLayout.
        Me.pnlDisplay.SuspendLayout()

        If Display Then
            mnuClientAddClient.Visible = True
            mnuClientDeleteClient.Visible = True
            mnuClientProductDetails.Visible = True
            mnuClientDatabase.Visible = False

            mnuFileNewDatabase.Visible = True
            mnuFileSaveCopyOfDatabase.Visible = True
            mnuFileNewDatabaseSeparator.Visible = True
            mnuFileImportDatabase.Visible = True

            ClientsPage.BringToFront()
            ClientsPage.Visible = True
            ClientsPage.Focus()


        Else
            ClientsPage.Visible = False

            mnuClientDatabase.Visible = True
            mnuClientAddClient.Visible = False
            mnuClientDeleteClient.Visible = False
            mnuClientProductDetails.Visible = False

            mnuFileNewDatabase.Visible = False
            mnuFileImportDatabase.Visible = False
            mnuFileSaveCopyOfDatabase.Visible = False
            mnuFileNewDatabaseSeparator.Visible = False
            mnuFileUpdateDatabase.Visible = False
        End If

        Me.pnlDisplay.ResumeLayout()

    End Sub

#End Region

#Region "Commport"

    Private Sub mnuCommPort_DropDownOpening(sender As Object, e As EventArgs) Handles mnuCommport.DropDownOpening
        ' The port list in the combo box is rebuilt by the controller every time the Comm Port
        ' menu opens.
        SerialPortController.FillSerialPortMenu(Me.mnuSerialPortcboCommPort)
    End Sub

    Private Sub mnuCommPortcboCommPort_SelectedIndexChanged(sender As Object, e As EventArgs) Handles mnuSerialPortcboCommPort.SelectedIndexChanged

        'new comm port selected from menu
        'so set up comm port
        If Not SerialPortController.AdjustingCommPortMenu Then
            SerialPortController.setNewSerialPort(CType(sender, ToolStripComboBox).SelectedItem.ToString)
        End If

    End Sub

#End Region

#Region "UDLoad Commands "

    ''' <summary>
    ''' Display False does nothing here; the transfer page is covered by whatever page is brought to
    ''' the front afterwards.
    ''' </summary>
    Private Sub DisplayUDLControl(Display As Boolean)

        If Display Then
            UDLControl.BringToFront()
            UDLControl.Visible = True
            UDLControl.Focus()
        End If

    End Sub

    Friend Sub CloseProductDetails() Handles cAlarmPanel.RequestCloseProductPages

        Me.SuspendLayout()

        ' When connected, the link is hung up first and the flag makes completion return to the
        ' clients page. When not connected, the clients page is refreshed and shown at once.
        If cCustomer.Connected Then
            blnClosingProductPages = True
            DisplayUDLControl(True)
            cAlarmPanel.CloseProductForms()
            UDLControl.StartUpDownload(SerialPort1, clsCustomer.ZenritroCommsFunctions.HangUp)
        Else
            ClientsPage.RefreshFormData()
            DisplayClientPage(True)
            cAlarmPanel.CloseProductForms()
        End If

        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Page edits are written to the database before anything else, so the transfer works from the
    ''' saved data. The transfer page is created only if none exists and is bound to the current
    ''' panel when created.
    ''' </summary>
    Private Sub StartUpDownload(UpDownloadFunction As clsCustomer.ZenritroCommsFunctions) Handles cAlarmPanel.RequestUpDownload

        If cAlarmPanel IsNot Nothing Then
            cAlarmPanel.UpdateDatabaseFromPages()
        End If

        ' A dial-up call needs a number. For example, not connected, not a direct connection and
        ' an empty number gives the message, a return to the clients page and no transfer.
        If Not cCustomer.Connected AndAlso Not cCustomer.DirectConnect AndAlso cCustomer.AlarmPhoneNumber = "" Then
            MessageBox.Show("A phone number must be entered for the panel.", "No Phone Number", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ClientsPage.RefreshFormData()
            DisplayClientPage(True)
            cAlarmPanel.CloseProductForms()
            Exit Sub
        End If
        ' Stored on the customer so UpDownLoadComplete can tell afterwards whether events were
        ' being received.
        cCustomer.UDLFunction = UpDownloadFunction
        Me.pnlDisplay.SuspendLayout()
        If UDLControl Is Nothing Then
            UDLControl = New pageUDLoad
            UDLControl.Dock = DockStyle.Fill
            pnlDisplay.Controls.Add(UDLControl)
            UDLControl.setProduct(cAlarmPanel)
        End If
        DisplayUDLControl(True)
        DisplayClientPage(False)
        Me.pnlDisplay.ResumeLayout()

        ' Lets the newly shown transfer page paint before StartUpDownload runs on the UI thread.
        Application.DoEvents()
        UDLControl.StartUpDownload(SerialPort1, UpDownloadFunction)
        cAlarmPanel.CloseProductForms()

    End Sub

    ''' <summary>
    ''' The transfer page exists while connected; without it there is no link to hang up.
    ''' </summary>
    Friend Sub HangUp_Click() Handles cAlarmPanel.RequestHangup

        If UDLControl Is Nothing Then Exit Sub
        If cAlarmPanel IsNot Nothing Then
            cAlarmPanel.CloseProductForms()
        End If
        DisplayUDLControl(True)
        ' UDLFunction is not changed here, so completion of the hang-up goes to the events or
        ' current page according to the previous transfer. The page is then disposed because the
        ' link is down.
        UDLControl.StartUpDownload(SerialPort1, clsCustomer.ZenritroCommsFunctions.HangUp)

    End Sub

    Friend Sub setStatusBarText(ByVal StatusMessageType As pageUDLoad.StatusMessageTypes, ByVal StatusMessage As String) Handles UDLControl.UpDownLoadStatus

        ' Each status type updates its own label; any other type is ignored.
        Select Case StatusMessageType

            Case pageUDLoad.StatusMessageTypes.Connection
                lblStatusText.Text = StatusMessage
            Case pageUDLoad.StatusMessageTypes.BaudRate
                lblStatusBaudRate.Text = StatusMessage

        End Select

    End Sub

    Private Sub RequestDisplayDetails(AlarmPanel As ILorroTix, PageToDisplay As LorroTix.PagesToShow) Handles ClientsPage.RequestDisplayDetails

        ' Remembers the panel so its later events and the completion handler act on it.
        cAlarmPanel = AlarmPanel
        RequestDisplayDetails(PageToDisplay)

    End Sub

    Private Sub RequestDisplayDetails(PageToDisplay As LorroTix.PagesToShow)
        'if cAlarmPanel is nothing then it is being used for programming not talking to a panel
        ' so the upload complete does not know which panel so cAlarmPanel has not been set
        If cAlarmPanel IsNot Nothing Then

            Dim NewPanelDisplay As Control
            NewPanelDisplay = cAlarmPanel.getProductDetailsDisplay(PageToDisplay)
            Me.pnlDisplay.SuspendLayout()
            NewPanelDisplay.Dock = DockStyle.Fill
            NewPanelDisplay.Visible = True
            pnlDisplay.Controls.Add(NewPanelDisplay)
            NewPanelDisplay.BringToFront()
            NewPanelDisplay.Focus()

            DisplayClientPage(False)
            Me.pnlDisplay.ResumeLayout()


        Else
            ClientsPage.RefreshFormData()
            DisplayClientPage(True)
        End If

    End Sub

    Friend Sub UpDownLoadComplete(ByVal blnConnected As Boolean) Handles UDLControl.UpDownLoadComplete

        ' The transfer result sets the connection state that the branch below and the cleanup
        ' after it depend on.
        cCustomer.Connected = blnConnected

        'not going to a product page
        If blnClosingProductPages Then
            ClientsPage.RefreshFormData()
            DisplayClientPage(True)
            cAlarmPanel.CloseProductForms()
            blnClosingProductPages = False

        ElseIf cCustomer.UDLFunction = clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProduct Then
            'if viewing events then go to events page
            RequestDisplayDetails(LorroTix.PagesToShow.EventsPage)

        Else
            'else go to current alarm data page
            RequestDisplayDetails(LorroTix.PagesToShow.CurrentPage)
        End If

        ' The cleanup order matters. The port is closed so no further serial events arrive, the
        ' page's timers and debug file are stopped, and the page is detached and disposed. Setting
        ' it to Nothing makes later handlers skip it, and the next transfer creates a fresh page.
        If Not cCustomer.Connected Then
            If SerialPort1.IsOpen Then SerialPort1.Close()
            Me.pnlDisplay.SuspendLayout()
            UDLControl.StopTimersCloseDebugFile()
            UDLControl.Parent = Nothing
            UDLControl.Dispose()
            UDLControl = Nothing
            Me.pnlDisplay.ResumeLayout()
        End If

    End Sub

    Public Delegate Sub SerialPort_DataReceived_Delegate(ByVal DelBytes() As Byte)
    ''' <summary>
    ''' DataReceived runs on a worker thread, so the bytes available now are read into an array here
    ''' and handed to the UI thread with BeginInvoke. When no bytes are available, ReDim(-1) gives
    ''' an empty array.
    ''' </summary>
    Private Sub SerialPort_DataReceived(sender As Object, e As IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        Dim ui As SerialPort_DataReceived_Delegate

        Dim NumBytes As Integer
        Dim intByte() As Byte

        Try
            NumBytes = SerialPort1.BytesToRead
            ReDim intByte((NumBytes - 1))

            SerialPort1.Read(intByte, 0, NumBytes)

            ui = AddressOf SerialPort_DataReceived_UI
            Dim uiParams As Object() = {intByte}

            Me.BeginInvoke(ui, uiParams)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Data is dropped if the transfer page was disposed or the port closed
    ''' after the bytes were queued.
    ''' </summary>
    Sub SerialPort_DataReceived_UI(ByVal bytData() As Byte)
        If UDLControl IsNot Nothing Then
            If SerialPort1.IsOpen Then
                UDLControl.ReceivedData(bytData)
            End If
        End If
    End Sub

    Public Delegate Sub SerialPort_PinChanged_Delegate(e As IO.Ports.SerialPinChange)
    ''' <summary>
    ''' Only the pin change type is passed to the UI thread. The delegate signature selects the
    ''' SerialPinChange overload below.
    ''' </summary>
    Private Sub SerialPort_PinChanged(sender As Object, e As SerialPinChangedEventArgs) Handles SerialPort1.PinChanged
        Dim ui As SerialPort_PinChanged_Delegate
        ui = AddressOf SerialPort_PinChanged_UI
        Dim uiParams As Object() = {e.EventType}
        Me.BeginInvoke(ui, uiParams)
    End Sub

    ''' <summary>
    ''' Only falling edges are acted on: CTS going low reports the modem switched off, and carrier
    ''' detect going low reports carrier lost. Other pin events and rising edges are ignored.
    ''' </summary>
    Sub SerialPort_PinChanged_UI(PortEventType As IO.Ports.SerialPinChange)

        If UDLControl IsNot Nothing Then

            If PortEventType = SerialPinChange.CtsChanged Then
                If SerialPort1.CtsHolding = False Then
                    UDLControl.ModemSwitchedOff()
                End If
            ElseIf PortEventType = SerialPinChange.CDChanged Then
                If Not SerialPort1.CDHolding Then
                    UDLControl.ModemCarrierLost()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' The same checks as the overload above, reading the pin change type from the event arguments.
    ''' </summary>
    Sub SerialPort_PinChanged_UI(e As SerialPinChangedEventArgs)

        If UDLControl IsNot Nothing Then

            If e.EventType = SerialPinChange.CtsChanged Then
                If SerialPort1.CtsHolding = False Then
                    UDLControl.ModemSwitchedOff()
                End If
            ElseIf e.EventType = SerialPinChange.CDChanged Then
                If Not SerialPort1.CDHolding Then
                    UDLControl.ModemCarrierLost()
                End If
            End If

        End If

    End Sub

#End Region

#Region "Menu Options"

    Private Sub mnuClientDatabase_Click(sender As Object, e As EventArgs) Handles mnuClientDatabase.Click
        ' Saves the product pages and then leaves them; if connected, this goes through a hang-up
        ' first.
        cAlarmPanel.UpdateDatabaseFromPages()
        CloseProductDetails()
    End Sub

    Private Sub mnuClientAddClient_Click(sender As Object, e As EventArgs) Handles mnuClientAddClient.Click
        ' Clearing the page's active control moves focus off any field being edited before the
        ' client command runs on the page.
        Me.ClientsPage.ActiveControl = Nothing
        ClientsPage.cmdAddClient_Click(sender, e)
    End Sub

    Private Sub mnuClientDeleteClient_Click(sender As Object, e As EventArgs) Handles mnuClientDeleteClient.Click
        Me.ClientsPage.ActiveControl = Nothing
        ClientsPage.cmdDeleteClient_Click(sender, e)
    End Sub

    Private Sub mnuClientAlarmDetails_Click(sender As Object, e As EventArgs) Handles mnuClientProductDetails.Click
        Me.ClientsPage.ActiveControl = Nothing
        Me.ClientsPage.cmdAlarmDetails_Click(sender, e)
    End Sub

    Private Sub mnuModemString_Click(sender As Object, e As EventArgs) Handles mnuModemString.Click

        ' Each settings dialog is modal to this form and disposed as soon as it closes.
        Dim ModemStringForm As New frmModemString
        ModemStringForm.ShowDialog(Me)
        ModemStringForm.Dispose()

    End Sub

    Private Sub mnuHelpAbout_Click(sender As Object, e As EventArgs) Handles mnuHelpAbout.Click

        Dim AboutBox As New frmAbout

        AboutBox.ShowDialog(Me)
        AboutBox.Dispose()

    End Sub

    Private Sub mnuHelpZenritroCommsHelp_Click(sender As Object, e As EventArgs) Handles mnuZenritroCommsHelp.Click

    End Sub

#End Region

#Region " Password "

    ''' <summary>
    ''' An empty stored password lets the program start without a prompt. Otherwise the result is
    ''' whatever the password dialog reports.
    ''' </summary>
    Private Function CheckPasswordOK() As Boolean

        'gets password if defined
        Dim dbPassword As String
        dbPassword = DatabasePassword
        If dbPassword <> "" Then

            'database is proptected so get password
            Dim PasswordForm As New frmPassword(dbPassword)
            PasswordForm.ShowDialog(Me)
            CheckPasswordOK = PasswordForm.PasswordOK
            PasswordForm.Dispose()

        Else

            CheckPasswordOK = True

        End If

    End Function

    ''' <summary>
    ''' The password is kept in tblConfig. The setter doubles single quotes before building the
    ''' update text, so O'Neil becomes DatabasePassword = 'O''Neil'.
    ''' </summary>
    Friend Property DatabasePassword() As String
        Get
            Return clsDatabase.ReadDatabaseField("tblConfig", "DatabasePassword").ToString()
        End Get
        Set(value As String)
            Dim QueryString As String
            QueryString = _
                "DatabasePassword = '" + Replace(value, "'", "''") + "'"
            clsDatabase.UpdateDatabaseFields("tblConfig", QueryString)
        End Set
    End Property

    Private Sub mnuHelpChangePassword_Click(sender As Object, e As EventArgs) Handles mnuHelpChangePassword.Click

        Dim ChangePasswordForm As New frmChangePassword

        ChangePasswordForm.ShowDialog(Me)
        ChangePasswordForm.Dispose()

    End Sub

#End Region

#Region " Database Menu "

    ''' <summary>
    ''' Only after confirmation is a new database created; the client list is then reloaded from it.
    ''' </summary>
    Private Sub mnuFileNewDatabase_Click(sender As Object, e As EventArgs) Handles mnuFileNewDatabase.Click
        If MessageBox.Show("All records will be deleted." + vbCrLf + _
                           "Are you sure you want to delete the current database and replace it with a new one?", _
                           "Replace Database", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then

            Dim NewDatabase As New clsDatabaseCreator
            NewDatabase.CreateNewDatabase()
            ClientsPage.RefreshClientList()

        End If
    End Sub

    ''' <summary>
    ''' The current page is saved before the import so edits made just before are not lost. The
    ''' question has only Yes and No buttons, so only Yes continues.
    ''' </summary>
    Private Sub mnuFileImportDatabase_Click(sender As Object, e As EventArgs) Handles mnuFileImportDatabase.Click
        Dim NewDBCreator As clsDatabaseCreator

        Dim strDatabaseFileName As String

        Dim dlgResult As System.Windows.Forms.DialogResult

        Me.ClientsPage.ActiveControl = Nothing
        Me.ClientsPage.SavePageData()

        dlgResult = MessageBox.Show("Are you sure you want to replace existing database? All details in current database will be deleted.", "Replace Database", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

        If dlgResult <> Windows.Forms.DialogResult.No Then

            Dim opd As New OpenFileDialog

            opd.Filter = "Database files (*.mdb)|*.mdb|All files (*.*)|*.*"
            opd.FilterIndex = 1

            ' Restore the original directory.
            opd.RestoreDirectory = True

            ' Allow the user to select a file.
            If opd.ShowDialog() = DialogResult.OK Then
                strDatabaseFileName = opd.FileName

                ' A chosen file that does not exist is silently ignored. On success the client
                ' list is reloaded from the imported data.
                If IO.File.Exists(strDatabaseFileName) Then
                    Application.DoEvents()

                    'create database
                    Cursor.Current = Cursors.WaitCursor
                    NewDBCreator = New clsDatabaseCreator
                    If NewDBCreator.ImportOldDatabase(strDatabaseFileName) Then
                        ClientsPage.RefreshClientList()
                        Cursor.Current = Cursors.Default
                        MessageBox.Show("Database has been imported.", "Import Database Database", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Database update failed. Please contact software supplier for assistance.", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                Else
                    'do nothing
                End If

            Else
                'do nothing

            End If

        End If

    End Sub

    ''' <summary>
    ''' Validate and SavePageData run first so the copy includes the latest edits on the clients
    ''' page.
    ''' </summary>
    Private Sub mnuFileSaveCopyOfDatabase_Click(sender As Object, e As EventArgs) Handles mnuFileSaveCopyOfDatabase.Click

        Dim strDatabaseFileName As String

        Dim sfd As New SaveFileDialog

        Me.ClientsPage.Validate()
        Me.ClientsPage.SavePageData()

        sfd.Filter = "Database files (*.mdb)|*.mdb|All files (*.*)|*.*"
        sfd.FilterIndex = 1
        ' Show the dialog and get result.
        sfd.InitialDirectory = CommonApplicationData.ApplicationDataDirectory
        sfd.FileName = "Copy of SLUDLoad.mdb"
        If sfd.ShowDialog() = DialogResult.OK Then

            ' The default database name and the name of the live database are refused, so the copy
            ' can never be written over either file.
            If String.Equals(sfd.FileName, clsDatabase.getDefaultDatabaseFileName, StringComparison.OrdinalIgnoreCase) Then
                MessageBox.Show("Default034.mdb file name cannot be used." + vbCrLf + "Please choose different file name.", "Invalid file name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ElseIf String.Equals(sfd.FileName, clsDatabase.getDatabaseFileName(), StringComparison.OrdinalIgnoreCase) Then
                MessageBox.Show("SLUDLoad.mdb file name cannot be used." + vbCrLf + "Please choose different file name.", "Invalid file name", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub

            End If

            strDatabaseFileName = sfd.FileName

            If strDatabaseFileName <> "" Then

                ' The live database is copied over any existing file of the chosen name, and
                ' access to the copy is then granted to all users.
                IO.File.Copy(clsDatabase.getDatabaseFileName, strDatabaseFileName, True)
                CommonApplicationData.GrantAccessToAllUsers(strDatabaseFileName)
            End If

        Else
            'do nothing
        End If

    End Sub

    Private Sub mnuFileExit_Click(sender As Object, e As EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFileUpdateDatabase_Click(sender As Object, e As EventArgs) Handles mnuFileUpdateDatabase.Click

        Dim NewDBCreator As clsDatabaseCreator

        NewDBCreator = New clsDatabaseCreator
        ' Updates the live database file in place and reloads the client list.
        NewDBCreator.UpdateDatabase(clsDatabase.getDatabaseFileName)
        ClientsPage.RefreshClientList()
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub mnuFaxDefeatTiming_Click(sender As Object, e As EventArgs) Handles mnuFaxDefeatTiming.Click

        Dim FaxDefeatTimingForm As New frmFaxDefeatTiming

        FaxDefeatTimingForm.ShowDialog(Me)
        FaxDefeatTimingForm.Dispose()

    End Sub


    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The port is closed on exit, so it is released whether or not a transfer page still
        ' exists.
        If SerialPort1.IsOpen Then SerialPort1.Close()
    End Sub

    Private Sub mnuFilePageSetup_Click(sender As Object, e As EventArgs) Handles mnuFilePageSetup.Click
        ' The printer object is created on first use, then reused for page setup, preview and
        ' printing.
        If FormPrinter Is Nothing Then FormPrinter = New PrintForm
        FormPrinter.PageSetup()
    End Sub

    Private Sub mnuFilePrintPreview_Click(sender As Object, e As EventArgs) Handles mnuFilePrintPreview.Click
        If FormPrinter Is Nothing Then FormPrinter = New PrintForm
        FormPrinter.PrintPreview(Me, False)
    End Sub

    Private Sub mnuFilePrint_Click(sender As Object, e As EventArgs) Handles mnuFilePrint.Click
        If FormPrinter Is Nothing Then FormPrinter = New PrintForm
        FormPrinter.Print(Me, False)
    End Sub

#End Region

    Private Sub mnuFile_Click(sender As Object, e As EventArgs) Handles mnuFile.Click

    End Sub

    Private Sub pnlDisplay_Paint(sender As Object, e As PaintEventArgs) Handles pnlDisplay.Paint

    End Sub
End Class
