Imports System.IO
Imports System.Linq
Imports System.Reflection

''' <summary>
''' The client database: its creation and upgrade at start (clsDatabaseCreator), the File menu's
''' database jobs and the password, driven through frmMain as the program joins them.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable

    Private ReadOnly LiveFile As String = clsDatabase.getDatabaseFileName()
    Private ReadOnly Timers As New List(Of Timer)

    Public Sub New()
        ' Each test starts with no backups, so that the first one it makes is SLUDLoad.mdb001.
        For Each Backup As String In Directory.GetFiles(Path.GetDirectoryName(LiveFile), "SLUDLoad.mdb0*")
            File.Delete(Backup)
        Next
        TestSupport.FreshDatabase()
    End Sub

    Private Function ReadTable(strSQL As String, Optional fileName As String = Nothing) As DataTable
        Dim dtb As New DataTable
        Assert.True(clsDatabase.FillDataTable(dtb, strSQL, clsDatabase.ConnectStringBuild(If(fileName, LiveFile))))
        Return dtb
    End Function

    ''' <summary>
    ''' Starts the main window as Sub main does, after the splash screen.
    ''' </summary>
    Private Function StartMainForm() As frmMain
        GetType(mdlMain).GetField("StartUpForm", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, New frmStartup)
        mdlMain.MainForm = New frmMain
        mdlMain.MainForm.Show()
        Application.DoEvents()
        Return mdlMain.MainForm
    End Function

    ''' <summary>
    ''' Runs answer on the next modal dialog once it is shown, and keeps its text.
    ''' </summary>
    Private Function AnswerNextDialog(answer As Action(Of Form)) As List(Of String)
        Dim Seen As New List(Of String)
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 ' The last one opened is the one waiting for an answer.
                                 Dim frm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                 If frm IsNot Nothing Then
                                     tmr.Dispose()
                                     Seen.Add(frm.Text & ": " & String.Join(" ", AllControls(frm).Select(Function(c) c.Text)))
                                     answer(frm)
                                 End If
                             End Sub
        tmr.Start()
        Timers.Add(tmr)
        Return Seen
    End Function

    ''' <summary>
    ''' A dialog that never came leaves no answer behind for the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Timers.ForEach(Sub(t) t.Dispose())
    End Sub

    Private Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Private Sub ClickButton(frm As Form, buttonText As String)
        AllControls(frm).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = buttonText).PerformClick()
    End Sub

    ''' <summary>
    ''' Answers a file dialog with this file name, as typed into its name box.
    ''' </summary>
    Private Sub ChooseFile(frm As Form, fileName As String, buttonText As String)
        AllControls(frm).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
        ClickButton(frm, buttonText)
    End Sub

    <Fact>
    Public Sub FirstStart_MakesTheDatabaseFromTheTemplate()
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
        Assert.True(clsDatabase.ExecuteSQLUpdateStatement("DELETE FROM tblCustomer WHERE CustomerID <> " & Client.CustomerID))
        clsDatabase.UpdateDatabaseFields("tblConfig", "DatabaseVersion = 33")

        Assert.True(New clsDatabaseCreator().CheckDatabase())

        Assert.Equal(33, CInt(ReadTable("SELECT * FROM tblConfig", LiveFile & "001").Rows(0)("DatabaseVersion")))
        Assert.Equal(34, CInt(clsDatabase.ReadDatabaseField("tblConfig", "DatabaseVersion")))
        Dim Customer As DataRow = ReadTable("SELECT * FROM tblCustomer").Rows.Cast(Of DataRow).Single()
        Assert.Equal("O'Neill Perth 33 10", String.Join(" ", Customer("Client"), Customer("City"), Customer("CurrentProductIDDetails"), Customer("ProductVersion")))
        Assert.Equal("4321", clsDatabase.ReadDatabaseField("tblMelnoLixMedi", "PrefClientAccountNumber", Customer("CustomerID").ToString).ToString)
        Assert.False(File.Exists(Path.GetDirectoryName(LiveFile) & "/Temp.mdb"))
    End Sub

    <Fact>
    Public Sub FileNewDatabase_BacksUpTheOldOneAndEmptiesTheList()
        TestSupport.AddClient(LorroTix.ProductModels.MelnoLixMedicalAlarm, 10)
        Dim Main As frmMain = StartMainForm()

        AnswerNextDialog(Sub(frm) ClickButton(frm, "Yes"))
        Main.mnuFileNewDatabase.PerformClick()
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
        TestSupport.FreshDatabase()
        Dim Main As frmMain = StartMainForm()

        ' Yes to replacing the database, the file, then OK to "imported".
        AnswerNextDialog(Sub(frm)
                             AnswerNextDialog(Sub(dlg)
                                                  AnswerNextDialog(Sub(msg) ClickButton(msg, "OK"))
                                                  ChooseFile(dlg, OlderFile, "Open")
                                              End Sub)
                             ClickButton(frm, "Yes")
                         End Sub)
        Main.mnuFileImportDatabase.PerformClick()
        Assert.Equal(34, CInt(clsDatabase.ReadDatabaseField("tblConfig", "DatabaseVersion")))
        Assert.Equal("10", clsDatabase.ReadDatabaseField("tblCustomer", "ProductVersion").ToString)

        AnswerNextDialog(Sub(frm)
                             AnswerNextDialog(Sub(dlg)
                                                  AnswerNextDialog(Sub(msg) ClickButton(msg, "OK"))
                                                  ChooseFile(dlg, CurrentFile, "Open")
                                              End Sub)
                             ClickButton(frm, "Yes")
                         End Sub)
        Main.mnuFileImportDatabase.PerformClick()
        Main.Close()

        Assert.Equal(File.ReadAllBytes(CurrentFile), File.ReadAllBytes(LiveFile))
        Assert.True(File.Exists(LiveFile & "002"))
    End Sub

    <Fact>
    Public Sub FileSaveCopyOfDatabase_CopiesButRefusesTheLiveAndTemplateNames()
        Dim CopyFile As String = Path.GetTempPath() & "Copy of SLUDLoad.mdb"
        File.Delete(CopyFile)
        TestSupport.AddClient(LorroTix.ProductModels.MelnoLixMedicalAlarm, 10)
        Dim Main As frmMain = StartMainForm()
        Dim Messages As New List(Of String)
        Dim Template As Byte() = File.ReadAllBytes(clsDatabase.getDefaultDatabaseFileName())

        For Each Name As String In {LiveFile, clsDatabase.getDefaultDatabaseFileName()}
            AnswerNextDialog(Sub(dlg)
                                 ' The file exists: OK to replacing it, then OK to the refusal.
                                 Messages = AnswerNextDialog(Sub(confirm)
                                                                 Messages = AnswerNextDialog(Sub(msg) ClickButton(msg, "OK"))
                                                                 ClickButton(confirm, "OK")
                                                             End Sub)
                                 ChooseFile(dlg, Name, "Save")
                             End Sub)
            Main.mnuFileSaveCopyOfDatabase.PerformClick()
            Assert.Equal("Invalid file name: OK", Messages.Single())
        Next
        AnswerNextDialog(Sub(dlg) ChooseFile(dlg, CopyFile, "Save"))
        Main.mnuFileSaveCopyOfDatabase.PerformClick()
        Main.Close()

        Assert.Equal(File.ReadAllBytes(LiveFile), File.ReadAllBytes(CopyFile))
        Assert.Equal(Template, File.ReadAllBytes(clsDatabase.getDefaultDatabaseFileName()))
    End Sub

    <Fact>
    Public Sub HelpChangePassword_ThenAStartAsksForIt()
        Dim Main As frmMain = StartMainForm()
        AnswerNextDialog(Sub(frm)
                             AllControls(frm).First(Function(c) c.Name = "txtNewPassword").Text = "Secret"
                             AllControls(frm).First(Function(c) c.Name = "txtConfirmNewPassword").Text = "Secret"
                             ClickButton(frm, "OK")
                         End Sub)
        Main.mnuHelpChangePassword.PerformClick()
        Main.Close()
        Assert.Equal("Secret", clsDatabase.ReadDatabaseField("tblConfig", "DatabasePassword").ToString)

        For Each Entry As String In {"secret", "Secret"}
            Dim Asked As List(Of String) = AnswerNextDialog(Sub(frm)
                                                                AllControls(frm).OfType(Of TextBox).Single().Text = Entry
                                                                ClickButton(frm, "OK")
                                                            End Sub)
            Main = StartMainForm()
            Assert.Equal("Password", Asked.Single().Split(":"c)(0))
            ' Only the right password opens the program.
            Assert.Equal(Entry = "Secret", Main.Visible AndAlso Not Main.IsDisposed)
            Main.Close()
        Next
    End Sub

    <Fact>
    Public Sub ChangePassword_RefusesAWrongCurrentOneAMismatchAndAQuote_AndAnEmptyOneRemovesIt()
        mdlMain.MainForm = New frmMain
        mdlMain.MainForm.DatabasePassword = "Secret"
        Dim Refusals As New List(Of String)

        For Each Entries As String() In {({"Wrong", "New", "New"}), ({"Secret", "New", "Other"}), ({"Secret", "It's", "It's"}), ({"Secret", "", ""})}
            Dim Form As New frmChangePassword
            Form.Show()
            Application.DoEvents()
            Form.txtCurrentPassword.Text = Entries(0)
            Form.txtNewPassword.Text = Entries(1)
            Form.txtConfirmNewPassword.Text = Entries(2)
            Dim Seen As List(Of String) = AnswerNextDialog(Sub(msg) ClickButton(msg, "OK"))
            Form.OK.PerformClick()
            Refusals.AddRange(Seen)
            Form.Close()
        Next

        Assert.Equal(3, Refusals.Count)
        Assert.Equal("", mdlMain.MainForm.DatabasePassword)
    End Sub

End Class
