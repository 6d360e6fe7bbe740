Imports System.IO
Imports System.Linq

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

''' <summary>
''' While it lives, answers every modal dialog the program opens (message boxes, file dialogs and
''' its own forms) and keeps each one's title and text: a dialog gets the next of the answers given,
''' then a click on the button of the given text (the first button, OK or Yes, by default). Only the
''' innermost live Dialogs answers; disposing it ends its answering.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    ''' <summary>
    ''' The live ones, innermost last, and the one timer that answers for the innermost.
    ''' </summary>
    Private Shared ReadOnly Live As New List(Of Dialogs)
    Private Shared ReadOnly tmrAnswer As New Timer With {.Interval = 50}
    ''' <summary>
    ''' The dialogs answered and still open, with the time of their answer.
    ''' </summary>
    Private Shared ReadOnly Answered As New Dictionary(Of Form, Date)

    ''' <summary>
    ''' Title and text (a message box's message, else the texts of the form's controls) of each
    ''' dialog answered, in order.
    ''' </summary>
    Public ReadOnly Titles As New List(Of String)
    Public ReadOnly Texts As New List(Of String)

    Private ReadOnly strButton As String
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Errors As New List(Of String)

    Shared Sub New()
        AddHandler tmrAnswer.Tick, AddressOf AnswerInnermostDialog
    End Sub

    ''' <summary>
    ''' Answers the dialogs with these, one each in the order they open, then with the first button.
    ''' </summary>
    Public Sub New(ParamArray answers() As Action(Of Form))
        Array.ForEach(answers, AddressOf Me.Answers.Enqueue)
        Live.Add(Me)
        ' A Windows Forms timer ticks on the thread that starts it: the thread of this test.
        tmrAnswer.Stop()
        tmrAnswer.Start()
    End Sub

    ''' <summary>
    ''' Answers every dialog with the button of this text ("No", "Yes", "OK").
    ''' </summary>
    Public Sub New(button As String)
        Me.New()
        strButton = button
    End Sub

    ''' <summary>
    ''' The controls of a dialog (or any control), at every depth.
    ''' </summary>
    Public Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>
    ''' Clicks the button of this text (without its access key) on the dialog.
    ''' </summary>
    Public Shared Sub ClickButton(frm As Form, buttonText As String)
        AllControls(frm).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = buttonText).PerformClick()
    End Sub

    ''' <summary>
    ''' Answers the last modal dialog opened, if it is not answered yet. The answer is posted to
    ''' the dialog's own message loop, so that the timer is free to answer a dialog it opens.
    ''' </summary>
    Private Shared Sub AnswerInnermostDialog(sender As Object, e As EventArgs)
        If Live.Count = 0 Then Exit Sub
        For Each frm As Form In Answered.Keys.ToList()
            If frm.IsDisposed OrElse Not frm.Visible Then
                Answered.Remove(frm)
            ElseIf Date.Now > Answered(frm).AddSeconds(10) Then
                ' An answer that left its dialog open would hang the test: the dialog is cancelled.
                Live.Last().Errors.Add("""" & frm.Text & """ stayed open after its answer.")
                Answered(frm) = Date.Now
                frm.DialogResult = DialogResult.Cancel
            End If
        Next
        Dim Dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not Answered.ContainsKey(f))
        If Dialog Is Nothing Then Exit Sub
        Answered(Dialog) = Date.Now
        Dim Innermost As Dialogs = Live.Last()
        Dialog.BeginInvoke(New Action(Sub() Innermost.Answer(Dialog)))
    End Sub

    Private Sub Answer(frm As Form)
        Titles.Add(frm.Text)
        Dim MessageText = frm.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Texts.Add(If(MessageText IsNot Nothing, CStr(MessageText.GetValue(frm)), String.Join(" ", AllControls(frm).Select(Function(c) c.Text))))
        Try
            If Answers.Count > 0 Then
                Answers.Dequeue()(frm)
            ElseIf strButton IsNot Nothing Then
                ClickButton(frm, strButton)
            Else
                AllControls(frm).OfType(Of Button).OrderBy(Function(b) b.Left).First().PerformClick()
            End If
        Catch ex As Exception
            Errors.Add("""" & frm.Text & """: " & ex.Message)
            frm.DialogResult = DialogResult.Cancel
        End Try
    End Sub

    ''' <summary>
    ''' Ends the answering; an answer that could not be given fails the test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Live.Remove(Me)
        If Live.Count = 0 Then tmrAnswer.Stop()
        Assert.True(Errors.Count = 0, "Dialogs not answered: " & String.Join(vbLf, Errors))
    End Sub

End Class
