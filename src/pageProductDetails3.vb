' Provides a product details page: a tree of named pages beside a panel that shows the selected
' page, plus buttons that only raise events for the host to act on. Each tree node can carry a
' control in its Tag. The first time a node is selected, that control is docked into the
' right-hand panel. Later selections only bring it to the front. BeforeSelect clears the old
' node's highlight before AfterSelect applies the new one.
Option Explicit On
Option Strict On
Public Class pageProductDetails3
    Public Event RequestCloseProductDetails()
    Public Event RequestUpDownLoad(ByVal sender As Object, ByVal Operation As clsCustomer.ZenritroCommsFunctions)
    Public Event RequestDefault(ByVal sender As Object)
    Public Event RequestHangup()
    Public Event SelectedPageChanged(ByVal SelectedPage As String)
    ''' <summary>
    ''' Text of the Yes/No confirmation shown before RequestDefault is raised; the host can replace
    ''' it through DefaultMessage.
    ''' </summary>
    Private strDefaultMessage As String = "All options will be set to Default Values." & vbNewLine & "Are you sure you want to continue?"
    Public Property DefaultMessage() As String
        Get
            Return strDefaultMessage
        End Get
        Set(ByVal value As String)
            strDefaultMessage = value
        End Set
    End Property
    ''' <summary>
    ''' Reading needs a selected node. Setting searches all levels by node Name and selects the
    ''' first match, which runs BeforeSelect and AfterSelect just like a click. An unknown name
    ''' changes nothing.
    ''' </summary>
    Public Property SelectedPage() As String
        Get
            Return TreeView1.SelectedNode.Name
        End Get
        Set(ByVal value As String)
            Dim x() As TreeNode = TreeView1.Nodes.Find(value, True)
            If x.Length > 0 Then
                TreeView1.SelectedNode = x(0)
            End If
        End Set
    End Property
    Public Property ShowHangUpButton() As Boolean
        Get
            Return btnHangUp.Visible
        End Get
        Set(ByVal value As Boolean)
            btnHangUp.Visible = value
        End Set
    End Property
    Public Property ShowDefaultButton() As Boolean
        Get
            Return btnDefault.Visible
        End Get
        Set(ByVal value As Boolean)
            btnDefault.Visible = value
        End Set
    End Property
    Public WriteOnly Property LogoImage() As Bitmap
        Set(ByVal value As Bitmap)
            picLogo.Image = value
        End Set
    End Property
    Public WriteOnly Property ProductImage() As Bitmap
        Set(ByVal value As Bitmap)
            picProduct.Image = value
        End Set
    End Property
    ''' <summary>
    ''' Replaces the whole tree and expands every level so all pages are listed. Each node's Tag is
    ''' read in AfterSelect as the page control to show.
    ''' </summary>
    Public WriteOnly Property TreeNodes() As TreeNode()
        Set(ByVal value As TreeNode())
            TreeView1.Nodes.Clear()
            TreeView1.Nodes.AddRange(value)
            TreeView1.ExpandAll()
        End Set
    End Property
    Public WriteOnly Property TreeImageList() As System.Windows.Forms.ImageList
        Set(ByVal value As System.Windows.Forms.ImageList)
            TreeView1.ImageList = value
        End Set
    End Property
    Private Sub btnCloseProductForms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseProductForms.Click
        RaiseEvent RequestCloseProductDetails()
    End Sub
    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiveOptions.Click
        'Upload is a task of a DOWNLOAD to a product.
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.ReceiveDataFromProduct)
    End Sub
    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendOptions.Click
        'Download is a task of an UPLOAD to a product.
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.SendDataToProduct)
    End Sub
    Private Sub btnUploadEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Upload Events is a task of a DOWNLOAD to a product.
        RaiseEvent RequestUpDownLoad(sender, clsCustomer.ZenritroCommsFunctions.ReceiveEventsFromProduct)
    End Sub
    Private Sub btnHangUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHangUp.Click
        RaiseEvent RequestHangup()
    End Sub
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' RequestDefault is raised only on Yes; answering No leaves everything unchanged.
        If MessageBox.Show(strDefaultMessage, "Set to Default Values", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            RaiseEvent RequestDefault(sender)
        End If
    End Sub
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim tn As TreeNode = e.Node
        If tn IsNot Nothing Then
            ' DirectCast requires Tag to be Nothing or a Control; any other object throws here.
            Dim ctrl As Control = DirectCast(tn.Tag, Control)
            If ctrl IsNot Nothing Then
                ' Pages are attached lazily and are never removed. Visited pages stay stacked in
                ' Panel2, and BringToFront decides which one shows. A control that already has a
                ' different parent is left where it is.
                If ctrl.Parent Is Nothing Then
                    ctrl.Parent = Me.SplitContainer1.Panel2
                    ctrl.Dock = DockStyle.Fill
                End If
                ctrl.BringToFront()
            End If
        End If
        ' Nodes without a Tag, such as grouping nodes, raise no page change and get no highlight.
        If tn.Tag IsNot Nothing Then
            RaiseEvent SelectedPageChanged(tn.Name)
            tn.BackColor = System.Drawing.SystemColors.MenuHighlight
            tn.ForeColor = System.Drawing.SystemColors.Menu
        End If
    End Sub
    ''' <summary>
    ''' Returns the outgoing node to the tree's own colours, so only the node chosen in AfterSelect
    ''' stays highlighted.
    ''' </summary>
    Private Sub TreeView1_BeforeSelect(sender As Object, e As TreeViewCancelEventArgs) Handles TreeView1.BeforeSelect

        If TreeView1.SelectedNode IsNot Nothing Then
            TreeView1.SelectedNode.BackColor = TreeView1.BackColor
            TreeView1.SelectedNode.ForeColor = TreeView1.ForeColor
        End If
    End Sub

End Class
