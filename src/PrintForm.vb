Imports System.Drawing.Printing

''' <summary>
''' Captures a bitmap of a form, then previews or prints it scaled into the page margins.
''' storedPageSettings is shared by all three entry points, so page setup choices carry over to
''' later prints.
''' </summary>
Public Class PrintForm
    Private WithEvents PrintDocument1 As PrintDocument
    Private storedPageSettings As PageSettings
    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal Width As Integer, ByVal Height As Integer, ByVal hdcSrc As IntPtr, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Boolean
    Private Const SRCCOPY = &HCC0020
    Private formImage As Bitmap

    Public Sub getFormImage(ByVal FormToPrint As Form, ByVal fullWindow As Boolean)
        With FormToPrint
            ' Repaint first so the copied pixels are current.
            .Refresh()

            Dim FormG As Graphics = .CreateGraphics()

            If (fullWindow) Then
                formImage = New Bitmap(.Width, .Height, FormG)
            Else
                formImage = New Bitmap(.ClientRectangle.Width, .ClientRectangle.Height, FormG)
            End If

            Dim ImageG As Graphics = Graphics.FromImage(formImage)

            ' Both device contexts must be released before their Graphics objects are disposed.
            ' While a context is held, that Graphics cannot be used for drawing.
            Dim FormG_DC As IntPtr = FormG.GetHdc()
            Dim ImageG_DC As IntPtr = ImageG.GetHdc()

            If (fullWindow) Then
                Dim borderWidth As Integer = .Width - .ClientRectangle.Width
                Dim borderHeight As Integer = .Height - .ClientRectangle.Height

                ' Negative source offsets reach the border from the client origin. The code
                ' assumes equal side borders and a bottom border as wide as one side border, with
                ' the caption taking the rest. Example: width 816 and client width 800 give an x
                ' offset of -8. Height 639 and client height 600 give a y offset of -(39 - 8) =
                ' -31.
                BitBlt(ImageG_DC, 0, 0, .ClientRectangle.Width + borderWidth, .ClientRectangle.Height + borderHeight, FormG_DC, -(borderWidth \ 2), -(borderHeight - borderWidth \ 2), SRCCOPY)
            Else
                BitBlt(ImageG_DC, 0, 0, .ClientRectangle.Width, .ClientRectangle.Height, FormG_DC, .ClientRectangle.X, .ClientRectangle.Y, SRCCOPY)
            End If

            FormG.ReleaseHdc(FormG_DC)
            FormG.Dispose()

            ImageG.ReleaseHdc(ImageG_DC)
            ImageG.Dispose()
        End With
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim LDestHeight As Single
        Dim LDestWidth As Single

        ' Fits the image to the height and then to the width, keeping the aspect ratio and never
        ' enlarging. Example: a 1000x500 image with 650x900 margins prints at 650x325.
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

        e.Graphics.DrawImage(formImage, e.MarginBounds.Left, e.MarginBounds.Top, LDestWidth, LDestHeight)
    End Sub

    Public Sub PrintPreview(ByVal FormToPrint As Form, ByVal fullWindow As Boolean)
        getFormImage(FormToPrint, fullWindow)

        If (storedPageSettings Is Nothing) Then storedPageSettings = New PageSettings
        ' A new document is made on each call, while the stored settings are reused.
        PrintDocument1 = New PrintDocument
        PrintDocument1.DefaultPageSettings = storedPageSettings
        PrintDocument1.PrinterSettings = storedPageSettings.PrinterSettings

        Dim PrintPreview As PrintPreviewDialog = New PrintPreviewDialog
        With PrintPreview
            .Width = 800
            .Height = 600
            .Document = PrintDocument1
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
                .EnableMetric = True

                If (storedPageSettings Is Nothing) Then storedPageSettings = New PageSettings
                .PageSettings = storedPageSettings
                .PrinterSettings = storedPageSettings.PrinterSettings

                .ShowDialog()
                .Dispose()
            End With
        Catch ex As Exception
            ' Errors from the dialog are shown to the user rather than passed on.
            MessageBox.Show("An error occurred - " & ex.Message)
        End Try
    End Sub
End Class
