Imports System.IO
Imports System.Linq
Imports System.Reflection

''' <summary>
''' The client database: its creation and upgrade at start (clsDatabaseCreator), the File menu's
''' database jobs and the password, driven through frmMain as the program joins them.
''' </summary>
Public Class DatabaseTests

    ''' <summary>
    ''' Path of the live database. Backups are named after it with a three-digit suffix, as the
    ''' asserts on "001" and "002" show.
    ''' </summary>
    Private ReadOnly LiveFile As String = clsDatabase.getDatabaseFileName()

    Public Sub New()
        ' Each test starts with no backups, so that the first one it makes is SLUDLoad.mdb001.
        For Each Backup As String In Directory.GetFiles(Path.GetDirectoryName(LiveFile), "SLUDLoad.mdb0*")
            File.Delete(Backup)
        Next
        TestSupport.FreshDatabase()
    End Sub

    Private Function ReadTable(strSQL As String, Optional fileName As String = Nothing) As DataTable
        Dim dtb As New DataTable
        ' A fileName lets a test read a backup or another file instead of the live one. The
        ' assertion fails the test if the query itself fails.
        Assert.True(clsDatabase.FillDataTable(dtb, strSQL, clsDatabase.ConnectStringBuild(If(fileName, LiveFile))))
        Return dtb
    End Function

    ''' <summary>
    ''' Starts the main window as Sub main does, after the splash screen.
    ''' </summary>
    Private Function StartMainForm() As frmMain
        ' StartUpForm is a non-public static field, so reflection gives it a fresh frmStartup
        ' before frmMain is built. DoEvents then lets the main form's Load run.
        GetType(mdlMain).GetField("StartUpForm", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, New frmStartup)
        mdlMain.MainForm = New frmMain
        mdlMain.MainForm.Show()
        Application.DoEvents()
        Return mdlMain.MainForm
    End Function

    ''' <summary>
    ''' Answers a file dialog with this file name, as typed into its name box.
    ''' </summary>
    Private Sub ChooseFile(frm As Form, fileName As String, buttonText As String)
        ' The name box is taken to be the first editable (DropDown style) combo box among the
        ' dialog's controls. The button is then pressed by its text.
        Dialogs.AllControls(frm).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
        Dialogs.ClickButton(frm, buttonText)
    End Sub

    <Fact>
    Public Sub FirstStart_MakesTheDatabaseFromTheTemplate()
        ' With the live file gone, CheckDatabase must build it from the template: version 34, an
        ' empty password and no clients.
        File.Delete(LiveFile)

        Assert.True(New clsDatabaseCreator().CheckDatabase())

        Assert.Equal(34, CInt(clsDatabase.ReadDatabaseField("tblConfig", "DatabaseVersion")))
        Assert.Equal("", clsDatabase.ReadDatabaseField("tblConfig", "DatabasePassword").ToString)
        Assert.Empty(ReadTable("SELECT * FROM tblCustomer").Rows)
    End Sub

    <Fact>
    Public Sub Start_OnAnOlderDatabase_UpgradesItAndKeepsTheOldFile()
        TestSupport.AddClient(LorroTix.ProductModels.MelnoLixMedicalAlarm, 10)
        Dim Client As clsCustomer = TestSupport.AddClient(LorroTix.ProductModels.MelnoLixMedicalAlarm, 10)
        Assert.True(clsDatabase.ExecuteSQLUpdateStatement("UPDATE tblCustomer SET Client = 'O''Neill', City = 'Perth' WHERE CustomerID = " & Client.CustomerID))
        Assert.True(clsDatabase.ExecuteSQLUpdateStatement("UPDATE tblMelnoLixMedi SET PrefClientAccountNumber = '4321' WHERE CustomerID = " & Client.CustomerID))
        ' The deletion leaves one client whose name holds a quote, so the upgrade is shown to
        ' carry escaped text through.
        Assert.True(clsDatabase.ExecuteSQLUpdateStatement("DELETE FROM tblCustomer WHERE CustomerID <> " & Client.CustomerID))
        ' Marking the file as version 33 makes the next CheckDatabase treat it as older and
        ' upgrade it.
        clsDatabase.UpdateDatabaseFields("tblConfig", "DatabaseVersion = 33")

        Assert.True(New clsDatabaseCreator().CheckDatabase())

        ' The old file is kept as the first backup and still reads version 33.
        Assert.Equal(33, CInt(ReadTable("SELECT * FROM tblConfig", LiveFile & "001").Rows(0)("DatabaseVersion")))
        Assert.Equal(34, CInt(clsDatabase.ReadDatabaseField("tblConfig", "DatabaseVersion")))
        Dim Customer As DataRow = ReadTable("SELECT * FROM tblCustomer").Rows.Cast(Of DataRow).Single()
        ' Four fields are checked at once. CurrentProductIDDetails is expected to equal 33, the
        ' version the file had before the upgrade.
        Assert.Equal("O'Neill Perth 33 10", String.Join(" ", Customer("Client"), Customer("City"), Customer("CurrentProductIDDetails"), Customer("ProductVersion")))
        Assert.Equal("4321", clsDatabase.ReadDatabaseField("tblMelnoLixMedi", "PrefClientAccountNumber", Customer("CustomerID").ToString).ToString)
        ' No Temp.mdb may be left beside the live file.
        Assert.False(File.Exists(Path.GetDirectoryName(LiveFile) & "/Temp.mdb"))
    End Sub

    <Fact>
    Public Sub FileNewDatabase_BacksUpTheOldOneAndEmptiesTheList()
        TestSupport.AddClient(LorroTix.ProductModels.MelnoLixMedicalAlarm, 10)
        Dim Main As frmMain = StartMainForm()

        Using New Dialogs("Yes")
            ' "Yes" confirms replacing the database. The old file, with its one client, becomes
            ' backup 001, and the live one is left empty.
            Main.mnuFileNewDatabase.PerformClick()
        End Using
        Main.Close()

        Assert.Single(ReadTable("SELECT * FROM tblCustomer", LiveFile & "001").Rows)
        Assert.Empty(ReadTable("SELECT * FROM tblCustomer").Rows)
    End Sub

    <Fact>
    Public Sub FileImportDatabase_UpgradesAnOlderFileAndCopiesACurrentOne()
        Dim OlderFile As String = Path.GetTempPath() & "Older.mdb"
        Dim CurrentFile As String = Path.GetTempPath() & "Current.mdb"
        TestSupport.AddClient(LorroTix.ProductModels.MelnoLixMedicalAlarm, 10)
        File.Copy(LiveFile, CurrentFile, True)
        clsDatabase.UpdateDatabaseFields("tblConfig", "DatabaseVersion = 30")
        File.Copy(LiveFile, OlderFile, True)
        ' CurrentFile is a copy at the current version, and OlderFile holds the same data marked
        ' as version 30. The live database is reset so that each import's effect can be seen.
        TestSupport.FreshDatabase()
        Dim Main As frmMain = StartMainForm()

        ' Yes to replacing the database, the file, then OK to "imported".
        Using New Dialogs(Sub(frm) Dialogs.ClickButton(frm, "Yes"), Sub(dlg) ChooseFile(dlg, OlderFile, "Open"), Sub(msg) Dialogs.ClickButton(msg, "OK"))
            Main.mnuFileImportDatabase.PerformClick()
        End Using
        ' Importing the older file upgrades it to 34 and keeps the client's ProductVersion of 10.
        Assert.Equal(34, CInt(clsDatabase.ReadDatabaseField("tblConfig", "DatabaseVersion")))
        Assert.Equal("10", clsDatabase.ReadDatabaseField("tblCustomer", "ProductVersion").ToString)

        Using New Dialogs(Sub(frm) Dialogs.ClickButton(frm, "Yes"), Sub(dlg) ChooseFile(dlg, CurrentFile, "Open"), Sub(msg) Dialogs.ClickButton(msg, "OK"))
            Main.mnuFileImportDatabase.PerformClick()
        End Using
        Main.Close()

        ' A current-version file is copied byte for byte, and after the second import backup 002
        ' exists.
        Assert.Equal(File.ReadAllBytes(CurrentFile), File.ReadAllBytes(LiveFile))
        Assert.True(File.Exists(LiveFile & "002"))
    End Sub

    <Fact>
    Public Sub FileSaveCopyOfDatabase_CopiesButRefusesTheLiveAndTemplateNames()
        Dim CopyFile As String = Path.GetTempPath() & "Copy of SLUDLoad.mdb"
        File.Delete(CopyFile)
        TestSupport.AddClient(LorroTix.ProductModels.MelnoLixMedicalAlarm, 10)
        Dim Main As frmMain = StartMainForm()
        ' The template's bytes are kept to prove afterwards that choosing its name changed
        ' nothing.
        Dim Template As Byte() = File.ReadAllBytes(clsDatabase.getDefaultDatabaseFileName())

        For Each Name As String In {LiveFile, clsDatabase.getDefaultDatabaseFileName()}
            ' The file exists: OK to replacing it, then OK to the refusal.
            Using Messages As New Dialogs(Sub(dlg) ChooseFile(dlg, Name, "Save"), Sub(confirm) Dialogs.ClickButton(confirm, "OK"), Sub(msg) Dialogs.ClickButton(msg, "OK"))
                Main.mnuFileSaveCopyOfDatabase.PerformClick()
                ' Three boxes appear for each refused name: the file dialog, the replace
                ' confirmation and the refusal titled "Invalid file name".
                Assert.Equal(3, Messages.Titles.Count)
                Assert.Equal("Invalid file name", Messages.Titles(2))
            End Using
        Next
        Using New Dialogs(Sub(dlg) ChooseFile(dlg, CopyFile, "Save"))
            Main.mnuFileSaveCopyOfDatabase.PerformClick()
        End Using
        Main.Close()

        ' The one allowed name receives an exact copy of the live file.
        Assert.Equal(File.ReadAllBytes(LiveFile), File.ReadAllBytes(CopyFile))
        Assert.Equal(Template, File.ReadAllBytes(clsDatabase.getDefaultDatabaseFileName()))
    End Sub

    <Fact>
    Public Sub HelpChangePassword_ThenAStartAsksForIt()
        Dim Main As frmMain = StartMainForm()
        Using New Dialogs(Sub(frm)
                              ' Finding controls by name through AllControls reaches them wherever
                              ' they sit on the dialog.
                              Dialogs.AllControls(frm).First(Function(c) c.Name = "txtNewPassword").Text = "Secret"
                              Dialogs.AllControls(frm).First(Function(c) c.Name = "txtConfirmNewPassword").Text = "Secret"
                              Dialogs.ClickButton(frm, "OK")
                          End Sub)
            Main.mnuHelpChangePassword.PerformClick()
        End Using
        Main.Close()
        ' The new password is stored in tblConfig.
        Assert.Equal("Secret", clsDatabase.ReadDatabaseField("tblConfig", "DatabasePassword").ToString)

        ' Each start shows one dialog titled "Password". The wrong-case "secret" is tried before
        ' the right one.
        For Each Entry As String In {"secret", "Secret"}
            Using Asked As New Dialogs(Sub(frm)
                                           Dialogs.AllControls(frm).OfType(Of TextBox).Single().Text = Entry
                                           Dialogs.ClickButton(frm, "OK")
                                       End Sub)
                Main = StartMainForm()
                Assert.Equal("Password", Asked.Titles.Single())
            End Using
            ' Only the right password opens the program.
            Assert.Equal(Entry = "Secret", Main.Visible AndAlso Not Main.IsDisposed)
            Main.Close()
        Next
    End Sub

    <Fact>
    Public Sub ChangePassword_RefusesAWrongCurrentOneAMismatchAndAQuote_AndAnEmptyOneRemovesIt()
        mdlMain.MainForm = New frmMain
        ' The change form is given a main form whose password is "Secret", which the entries below
        ' treat as the current one.
        mdlMain.MainForm.DatabasePassword = "Secret"
        Dim Refusals As New List(Of String)

        ' Four tries: a wrong current password, a mismatched confirmation, a new password
        ' containing a quote, and an empty new password. Only the first three are expected to show
        ' a box.
        For Each Entries As String() In {({"Wrong", "New", "New"}), ({"Secret", "New", "Other"}), ({"Secret", "It's", "It's"}), ({"Secret", "", ""})}
            Dim Form As New frmChangePassword
            Form.Show()
            Application.DoEvents()
            Form.txtCurrentPassword.Text = Entries(0)
            Form.txtNewPassword.Text = Entries(1)
            Form.txtConfirmNewPassword.Text = Entries(2)
            ' Any box is answered OK and its titles are kept, so the count below counts the
            ' refusals.
            Using Seen As New Dialogs("OK")
                Form.OK.PerformClick()
                Refusals.AddRange(Seen.Titles)
            End Using
            Form.Close()
        Next

        Assert.Equal(3, Refusals.Count)
        ' Accepting the empty new password clears the stored one.
        Assert.Equal("", mdlMain.MainForm.DatabasePassword)
    End Sub

End Class
