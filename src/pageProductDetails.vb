''' <summary>
''' A tabbed panel for product details that hosts caller-supplied page controls and turns its button
''' clicks and tab changes into events, leaving all real work to whoever handles them. The three
''' transfer buttons share one event, told apart by the comms function passed with it. The Show
''' properties read and write the buttons' own Visible state rather than keeping a copy.
''' </summary>
Public Class pageProductDetails

    Public Event RequestCloseProductDetails()
    Public Event RequestUpDownLoad(ByVal sender As Object, ByVal Operation As clsCustomer.ZenritroCommsFunctions)
    Public Event RequestDefault(ByVal sender As Object)
    Public Event RequestHangup()
    Public Event SelectedPageChanged(ByVal SelectedPage As Integer)

    Private intCount As Integer

    ''' <summary>
    ''' Changing the index here goes through the tab control, so it also raises SelectedPageChanged
    ''' via the handler below.
    ''' </summary>
    Public Property SelectedTabIndex As Integer
        Set(value As Integer)
            TabControl1.SelectedIndex = value
        End Set
        Get
            Return TabControl1.SelectedIndex
        End Get
    End Property

    Public Property ShowHangupButton As Boolean
        Set(value As Boolean)
            btnHangUp.Visible = value
        End Set
        Get
            Return btnHangUp.Visible
        End Get
    End Property

    Public Property ShowUploadEventsButton As Boolean
        Set(value As Boolean)
            btnUploadEvents.Visible = value
        End Set
        Get
            Return btnUploadEvents.Visible
        End Get
    End Property

    Public Property ShowDefaultButton As Boolean
        Set(value As Boolean)
            ' When shown, Default takes the left slot at 0 and Hangup moves beside it at 80; when
            ' hidden, Hangup slides to 0 to fill the gap.
            If value Then
                btnHangUp.Left = 80
                btnDefault.Left = 0
                btnDefault.Visible = True
            Else
                btnDefault.Visible = False
                btnHangUp.Left = 0
                btnDefault.Left = 80
            End If
        End Set
        Get
            Return btnDefault.Visible
        End Get
    End Property

    Public Sub AddTab(ByVal strTab As String)

        Dim _TabPage As New TabPage

        _TabPage.Text = strTab
        _TabPage.Dock = DockStyle.Fill

        TabControl1.Controls.Add(_TabPage)

    End Sub

    ''' <summary>
    ''' Removes every tab, whether added by AddTab or AddTabPage, together with the page controls
    ''' they host.
    ''' </summary>
    Public Sub ClearTabPages()
        TabControl1.Controls.Clear()
    End Sub

    Public Sub AddTabPage(ByVal strTab As String, ByVal PageControl As Control)

        Dim _TabPage As New TabPage

        ' The page stays hidden until the control is added, docked and titled, so it appears only
        ' once it is fully filled.
        _TabPage.Visible = False
        _TabPage.Controls.Add(PageControl)

        TabControl1.Controls.Add(_TabPage)

        _TabPage.Text = strTab
        PageControl.Dock = DockStyle.Fill
        _TabPage.Dock = DockStyle.Fill

        _TabPage.Visible = True

    End Sub

    Private Sub btnCloseProductForms_Click(sender As Object, e As EventArgs) Handles btnCloseProductForms.Click
        RaiseEvent RequestCloseProductDetails()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The index can be -1 when no tab is selected, such as after ClearTabPages.
        RaiseEvent SelectedPageChanged(TabControl1.SelectedIndex)
    End Sub

    Private Sub btnUpload_Click(sender As Object, e As EventArgs) Handles btnUpload.Click
        ' Upload reads from the product, so it maps to ReceiveDataFromProduct, while Download maps
        ' to SendDataToProduct; sender lets the handler tell which button fired.
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.ReceiveDataFromProduct)
    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.SendDataToProduct)
    End Sub

    Private Sub btnUploadEvents_Click(sender As Object, e As EventArgs) Handles btnUploadEvents.Click
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProduct)
    End Sub

    Private Sub btnHangUp_Click(sender As Object, e As EventArgs) Handles btnHangUp.Click
        RaiseEvent RequestHangup()
    End Sub

    Private Sub btnDefault_Click(sender As Object, e As EventArgs) Handles btnDefault.Click
        RaiseEvent RequestDefault(sender)
    End Sub

End Class
