Public Class frmDuplicateAccountNumber

    ''' <summary>
    ''' Lists the clients whose ID is in customerIDs. An ID may be given more than once (one per
    ''' table that holds the number); each client is listed once.
    ''' </summary>
    Friend Sub LoadDuplicateAccountNumbers(ByVal accountNumber As String, ByVal customerIDs As List(Of Integer))
        Dim dtb As New DataTable

        lblMessage.Text = "Account number " & accountNumber & " is already used by:"
        lstClients.Items.Clear()
        If clsDatabase.FillDataTable(dtb, "SELECT CustomerID, Client FROM tblCustomer ORDER BY Client") Then
            For Each dtr As DataRow In dtb.Rows
                If customerIDs.Contains(CInt(dtr("CustomerID"))) Then
                    lstClients.Items.Add(dtr("Client").ToString)
                End If
            Next dtr
        End If
    End Sub

End Class
