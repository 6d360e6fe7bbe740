''' <summary>
''' The MediMinder MKII 4G family (clsMediMinder4G: 106, 107) and its pages, on the program's main
''' form and against the panel stand-in (always by Direct Connect), with the jobs of MediMinder2Tests.
''' </summary>
Public Class MediMinder4GTests
    Implements IDisposable

    ''' <summary>
    ''' MEDI and SECURITY are the two models of this family; each test hands one of them and its
    ''' version number to a shared check in MediMinder2Tests, so those checks run against
    ''' clsMediMinder4G pages and data.
    ''' </summary>
    Private Const MEDI As LorroTix.ProductModels = LorroTix.ProductModels.ZensavioMediMinder_4G_Medi
    Private Const SECURITY As LorroTix.ProductModels = LorroTix.ProductModels.ZensavioMediMinder_4G_Security

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test case, so the constructor and Dispose
    ''' run once around every test and each test gets its own Dialogs.
    ''' </summary>
    Private ReadOnly Answers As Dialogs

    Public Sub New()
        ' Every test starts from an empty database because the constructor runs again for each
        ' test case.
        TestSupport.FreshDatabase()
        Answers = New Dialogs
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The main form is closed before Answers is disposed, so any dialog shown while the form
        ' closes still happens while Answers exists.
        MediMinder2Tests.CloseMain()
        Answers.Dispose()
    End Sub

    <Theory>
    <InlineData(MEDI, 10)>
    <InlineData(SECURITY, 40)>
    Public Sub EveryPageOpensWithItsValues(model As LorroTix.ProductModels, version As Integer)
        MediMinder2Tests.CheckEveryPageOpensWithItsValues(model, version)
    End Sub

    <Theory>
    <InlineData(MEDI, 10)>
    <InlineData(SECURITY, 40)>
    Public Sub EditsAreKept(model As LorroTix.ProductModels, version As Integer)
        MediMinder2Tests.CheckEditsAreKept(model, version)
    End Sub

    <Fact>
    Public Sub DefaultValuesResetsAllButTheRadioDevices()
        ' Only the SECURITY model runs this check.
        MediMinder2Tests.CheckDefaultValuesResetsAllButTheRadioDevices(SECURITY, 40)
    End Sub

    <Theory>
    <InlineData(MEDI, 10)>
    <InlineData(SECURITY, 40)>
    Public Sub SendThenReceiveOptionsBringsEveryValueBack(model As LorroTix.ProductModels, version As Integer)
        MediMinder2Tests.CheckSendThenReceiveOptionsBringsEveryValueBack(model, version)
        ' A snapshot URL that fills its 48 bytes comes back without the melody bytes that follow it.
        Dim url As New String("a"c, 48)
        ' The URL is written at its full length together with a nonzero tempo in one statement, so
        ' the melody bytes that follow the URL field in the image are not blank.
        clsDatabase.ExecuteSQLStatement("UPDATE tblMediMinder4G SET ReportCameraSnapShotURL = '" & url & "', MelodyDoorbell1Tempo = 20 WHERE CustomerID = " & cCustomer.CustomerID)
        Dim product = DirectCast(LorroTix.getProductClass(model), clsMediMinder4G)
        ' The options are encoded from the customer's rows and decoded straight back into them,
        ' with no panel involved.
        product.DecodeData(cCustomer, LorroTix.ProductDataTypes.ProgramOptionsData, product.EncodeProductData(cCustomer, LorroTix.ProductDataTypes.ProgramOptionsData))
        ' The URL column must hold exactly the 48 characters written, with none of the tempo's
        ' bytes added to its end.
        Assert.Equal(url, clsDatabase.ReadDatabaseField("tblMediMinder4G", "ReportCameraSnapShotURL", cCustomer.CustomerID.ToString).ToString)
    End Sub

    ''' <summary>
    ''' The ZENRITRO code of each event shows in its own column, not over the event's text.
    ''' </summary>
    <Fact>
    Public Sub EventsHistoryShowsTheXMLEventsWithTheirCodesInTimeOrder()
        ' The later event comes first in the panel lines and second in the result, so the rows are
        ' sorted by time, not by the order they arrive in.
        Assert.Equal({"Thu, 16 May 24 09:00:00 | Power failure | 18 1301 00 000", "Fri, 17 May 24 14:30:05 | Help alarm Key 1 | 18 1100 01 001"},
                     MediMinder2Tests.ReceiveEvents(MEDI, 10, {"event 18 1100 01 001 -> 17-05-24 14:30:05 Help alarm Key 1",
                                                               "event 18 1301 00 000 -> 16-05-24 09:00:00 Power failure"}))
    End Sub

    <Fact>
    Public Sub SendTimeThenReceiveTimeGivesTheTimeBack()
        MediMinder2Tests.CheckSendTimeThenReceiveTimeGivesTheTimeBack(SECURITY, 40)
    End Sub

    <Fact>
    Public Sub MelodyPlayBuildsTheTune()
        MediMinder2Tests.CheckMelodyPlayBuildsTheTune(MEDI, 10)
    End Sub

    <Fact>
    Public Sub BadValueGetsThePagesMessage()
        ' Each message belongs to one rejected value, in the order that BadValueMessages enters
        ' them.
        Assert.Equal({"Supervision time can be from 0 to 24 hours. 0 disables the feature.",
                      "Radio Code must be 8 digits long or blank for no code.",
                      "Client Account Number must be 4 digits."}, MediMinder2Tests.BadValueMessages(MEDI, 10))
    End Sub

End Class
