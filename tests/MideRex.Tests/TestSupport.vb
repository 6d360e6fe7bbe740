Imports System.IO

''' <summary>
''' Shared test support: a fresh live database, and clients added to it as the client page adds them.
''' </summary>
Public Module TestSupport

    ''' <summary>
    ''' Deletes the live database and lets the program make it again from the blank template, as on
    ''' a first start.
    ''' </summary>
    Public Sub FreshDatabase()
        File.Delete(clsDatabase.getDatabaseFileName())
        Dim DatabaseCreator As New clsDatabaseCreator
        Assert.True(DatabaseCreator.CheckDatabase())
    End Sub

    ''' <summary>
    ''' Adds a client with this product and version (in tenths, as tblCustomer.ProductVersion keeps
    ''' it): its tblCustomer row, then its product rows through the product class's
    ''' AddProductDetails, as pageClients does. The client becomes Globals.cCustomer.
    ''' </summary>
    Public Function AddClient(model As LorroTix.ProductModels, version As Integer) As clsCustomer
        Dim Clients As New DataTable
        Assert.True(clsDatabase.FillDataTable(Clients, "SELECT * FROM tblCustomer"))
        Dim Row As DataRow = Clients.NewRow()
        For Each Column As DataColumn In Clients.Columns
            If Column.DataType Is GetType(String) Then Row(Column) = String.Empty
        Next
        Row("CustomerID") = -1
        Row("Client") = "Test Client " & (Clients.Rows.Count + 1).ToString("D4")
        Row("LorroTixID") = model
        Row("CurrentProductIDDetails") = model
        Row("ProductVersion") = version
        Clients.Rows.Add(Row)
        Assert.True(clsDatabase.UpdateInsertDatabaseTable(Clients, "tblCustomer"))

        Globals.cCustomer = New clsCustomer
        Globals.cCustomer.AlarmPhoneNumber = String.Empty
        Globals.cCustomer.CustomerID = CInt(Row("CustomerID"))
        Globals.cCustomer.ProductModel = model
        Globals.cCustomer.Version = version
        Assert.True(LorroTix.getProductClass(model).AddProductDetails(Globals.cCustomer))
        Return Globals.cCustomer
    End Function

End Module
