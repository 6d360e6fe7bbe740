''' <summary>
''' Shows connection progress as two pictures, one for the communications link and one for the
''' remote device, plus labels for the connected product's type and version. Callers hand over the
''' product image, type and version through write-only properties and then report each stage through
''' setStatus, which swaps the pictures for that stage. The product image is only held until
''' ProductConnected is reported. Any other status blanks both labels, so type and version must be
''' set after the last earlier status to stay visible.
''' </summary>
Public Class ConnectDisplay
    Enum ConnectStatusTypes
        StartDirectConnect
        ModemNotOperating
        ModemConnecting
        PhoneOffHook
        PhoneOnHook
        Busy
        NoDialtone
        ModemConnected
        ProductConnected
        DeviceNotCommunicating
        InitialisingModem
        ModemStringError
    End Enum


    ''' <summary>
    ''' Held here rather than shown, since the device picture shows stage images until
    ''' ProductConnected is reported.
    ''' </summary>
    Private imgProductImage As Bitmap

    WriteOnly Property ProductImage() As Bitmap
        Set(ByVal value As Bitmap)
            imgProductImage = value
        End Set
    End Property

    WriteOnly Property ProductType() As String
        Set(ByVal value As String)
            lblProductType.Text = value
        End Set
    End Property

    WriteOnly Property ProductVersionNumber() As Integer
        Set(ByVal value As Integer)
            ' Dividing an Integer by 10 with / gives a Double in VB, formatted with one decimal
            ' place in the current culture; a value of 23 shows as Version 2.3 and 5 as Version
            ' 0.5.
            lblProductVersion.Text = "Version " & (value / 10).ToString("F1")
        End Set
    End Property

    Sub setStatus(ConnectStatus As ConnectStatusTypes)
        ' Each case sets only the pictures it names, so the other picture keeps whatever the
        ' previous stage left. For example, StartDirectConnect leaves the device picture as it
        ' was, and DeviceNotCommunicating leaves the link picture unchanged.
        Select Case ConnectStatus
            Case ConnectStatusTypes.ProductConnected
                picConnectDevice.Image = imgProductImage
                ' Places the labels 5 pixels right of the device picture so the product image does
                ' not cover them, with the version label sharing the same left edge.
                lblProductType.Left = picConnectDevice.Right + 5
                lblProductVersion.Left = lblProductType.Left
            Case ConnectStatusTypes.DeviceNotCommunicating
                picConnectDevice.Image = imgConnect.Images("Cross.png")
            Case ConnectStatusTypes.Busy
                picConnectDevice.Image = imgConnect.Images("PhoneBusy.png")
                picCommsType.Image = My.Resources.ConnectDisplayImages.ModemConnected
            Case ConnectStatusTypes.StartDirectConnect
                picCommsType.Image = My.Resources.ConnectDisplayImages.DirectConection
            Case ConnectStatusTypes.ModemConnecting
                picCommsType.Image = My.Resources.ConnectDisplayImages.ModemConnecting
            Case ConnectStatusTypes.PhoneOffHook
                picConnectDevice.Image = imgConnect.Images("PhoneRinging.png")
                picCommsType.Image = My.Resources.ConnectDisplayImages.ModemConnecting
            Case ConnectStatusTypes.PhoneOnHook
                picConnectDevice.Image = My.Resources.ConnectDisplayImages.PhoneOnHook
                picCommsType.Image = My.Resources.ConnectDisplayImages.ModemNotConnected
            Case ConnectStatusTypes.ModemConnected
                picConnectDevice.Image = imgConnect.Images("QuestionMark.png")
                picCommsType.Image = My.Resources.ConnectDisplayImages.ModemConnected
            Case ConnectStatusTypes.ModemNotOperating
                picConnectDevice.Image = Nothing
                picCommsType.Image = My.Resources.ConnectDisplayImages.ModemNotOperating
            Case ConnectStatusTypes.NoDialtone
                picConnectDevice.Image = Nothing
                picCommsType.Image = My.Resources.ConnectDisplayImages.PhoneLineNotConnected
            Case ConnectStatusTypes.InitialisingModem
                picConnectDevice.Image = Nothing
                picCommsType.Image = My.Resources.ConnectDisplayImages.ModemNotConnected
            Case ConnectStatusTypes.ModemStringError
                picConnectDevice.Image = Nothing
                picCommsType.Image = My.Resources.ConnectDisplayImages.ModemStringError
        End Select
        If ConnectStatus <> ConnectStatusTypes.ProductConnected Then
            lblProductType.Text = ""
            lblProductVersion.Text = ""
        End If
    End Sub
End Class
