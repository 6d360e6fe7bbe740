' Captures a form's on-screen pixels into a bitmap and prints that bitmap as a single page, scaled
' down to fit inside the page margins. Print and PrintPreview each capture a fresh image first,
' because the PrintPage handler draws whatever formImage holds at that moment. Page setup, preview
' and printing all share one lazily created PageSettings object, so margins chosen in PageSetup
' carry into later jobs.
Imports System.Drawing.Printing

Public Class PrintForm
    ''' <summary>
    ''' A new instance is assigned on every Print or PrintPreview call, and WithEvents re-attaches
    ''' the PrintPage handler to each one.
    ''' </summary>
    Private WithEvents PrintDocument1 As PrintDocument
    Private storedPageSettings As PageSettings
    ''' <summary>
    ''' Holds the most recent capture and is disposed before it is replaced; PrintPage reads it, so
    ''' a capture must happen before any page is rendered.
    ''' </summary>
    Private formImage As Bitmap

    Public Sub getFormImage(ByVal FormToPrint As Form, ByVal fullWindow As Boolean)
        With FormToPrint
            ' Lets the menu that was clicked leave the screen, then repaints so the copied pixels
            ' are current.
            Application.DoEvents()
            .Refresh()

            ' Used only so that the new bitmap takes the screen's resolution.
            Dim FormG As Graphics = .CreateGraphics()

            If (formImage IsNot Nothing) Then formImage.Dispose()

            If (fullWindow) Then
                ' The full window includes the title bar and borders, so the outer Width and
                ' Height are used.
                formImage = New Bitmap(.Width, .Height, FormG)
            Else
                formImage = New Bitmap(.ClientRectangle.Width, .ClientRectangle.Height, FormG)
            End If

            Dim ImageG As Graphics = Graphics.FromImage(formImage)

            ' The form's pixels are copied from the screen.
            If (fullWindow) Then
                ImageG.CopyFromScreen(.Location, Point.Empty, .Size)
            Else
                ' CopyFromScreen expects screen coordinates, so the client area's origin is
                ' converted with PointToScreen first.
                ImageG.CopyFromScreen(.PointToScreen(.ClientRectangle.Location), Point.Empty, .ClientRectangle.Size)
            End If

            FormG.Dispose()
            ImageG.Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Fits the image into the margin box, keeping its aspect ratio and never enlarging it;
    ''' HasMorePages is left unset, so one page is produced.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim LDestHeight As Single
        Dim LDestWidth As Single

        ' Worked example: a 1000x500 image with 650x900 margins keeps its height of 500 here, then
        ' the width test below scales it by 650/1000 to 650x325.
        If (formImage.Height > e.MarginBounds.Height) Then
            LDestHeight = e.MarginBounds.Height
            LDestWidth = formImage.Width * (e.MarginBounds.Height / formImage.Height)
        Else
            LDestHeight = formImage.Height
            LDestWidth = formImage.Width
        End If

        If (LDestWidth > e.MarginBounds.Width) Then
            LDestHeight *= e.MarginBounds.Width / LDestWidth
            LDestWidth = e.MarginBounds.Width
        End If

        ' Drawn at the top-left corner of the margin box.
        e.Graphics.DrawImage(formImage, e.MarginBounds.Left, e.MarginBounds.Top, LDestWidth, LDestHeight)
    End Sub

    Public Sub PrintPreview(ByVal FormToPrint As Form, ByVal fullWindow As Boolean)
        getFormImage(FormToPrint, fullWindow)

        If (storedPageSettings Is Nothing) Then storedPageSettings = New PageSettings
        PrintDocument1 = New PrintDocument
        ' Both assignments are needed so the document uses the printer selected in the shared
        ' settings, not only their paper and margins.
        PrintDocument1.DefaultPageSettings = storedPageSettings
        PrintDocument1.PrinterSettings = storedPageSettings.PrinterSettings

        Dim PrintPreview As PrintPreviewDialog = New PrintPreviewDialog
        With PrintPreview
            .Width = 800
            .Height = 600
            .Document = PrintDocument1
            ' The preview renders its pages by raising PrintPage on PrintDocument1.
            .ShowDialog()
            .Dispose()
        End With
    End Sub

    Public Sub Print(ByVal FormToPrint As Form, ByVal fullWindow As Boolean)
        getFormImage(FormToPrint, fullWindow)

        If (storedPageSettings Is Nothing) Then storedPageSettings = New PageSettings
        PrintDocument1 = New PrintDocument
        PrintDocument1.DefaultPageSettings = storedPageSettings
        PrintDocument1.PrinterSettings = storedPageSettings.PrinterSettings

        Dim print As PrintDialog = New PrintDialog
        With print
            .Document = PrintDocument1

            ' Printing happens only when the user confirms; Print() then raises PrintPage for the
            ' page.
            If .ShowDialog = DialogResult.OK Then
                PrintDocument1.Print()
            End If

            .Dispose()
        End With
    End Sub

    Public Sub PageSetup()
        Try
            Dim setup As PageSetupDialog = New PageSetupDialog
            With setup
                ' Converts margins between millimetres and hundredths of an inch when they are
                ' shown in millimetres.
                .EnableMetric = True

                If (storedPageSettings Is Nothing) Then storedPageSettings = New PageSettings
                ' The dialog edits the shared settings object, so changes accepted here reach
                ' later Print and PrintPreview calls.
                .PageSettings = storedPageSettings
                .PrinterSettings = storedPageSettings.PrinterSettings

                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            ' Any failure is reported to the user rather than passed to the caller.
            MessageBox.Show("An error occurred - " & ex.Message)
        End Try
    End Sub
End Class
