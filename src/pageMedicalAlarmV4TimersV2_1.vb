' Placeholder so the build gets past declarations; the Medi-Link helper writes the real page.
Public Class pageMedicalAlarmV4TimersV2_1
    Inherits UserControl
    Friend Sub SaveFormData()
    End Sub
    Friend Sub RefreshFormData()
    End Sub
End Class
