''' <summary>
''' Fills the about box from its owner form and the assembly's info when it loads, and opens the
''' default browser or mail client from two link labels.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Needs an Owner; without one this throws, and the catch below skips every later
            ' label.
            Me.Text = "About " & Owner.Text
            Me.Icon = Owner.Icon
            Me.lblTitle.Text = My.Application.Info.Title
            Me.lblVersion.Text = System.String.Format("Version {0}", My.Application.Info.Version)
            Me.lblCopyright.Text = My.Application.Info.Copyright
            Me.lblDescription.Text = My.Application.Info.Description
            Me.lblVisitOurWeb.Text = "Visit our website for product information or email us for new product releases, pricing, specifications and informations."
        Catch ex As Exception
            ' The caption is still the designer's if setting it failed.
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub llbWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbWeb.LinkClicked
        ' The shell opens the address in its default handler; LinkVisited is set only if this
        ' doesn't throw.
        System.Diagnostics.Process.Start("http://www.vendor.example")
        Me.llbWeb.LinkVisited = True
    End Sub

    Private Sub llbEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbEmail.LinkClicked
        System.Diagnostics.Process.Start("Mailto:sales@vendor.example")
        Me.llbEmail.LinkVisited = True
    End Sub
End Class
