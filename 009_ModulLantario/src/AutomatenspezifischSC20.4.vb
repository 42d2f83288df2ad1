Partial Public Class AutomatenspezifischSC20

    ' Reading and saving of the SC20 settings are not written yet (issue 7).

    Private Sub AutomatenspezifischWerteLesen()
        Throw New NotImplementedException("AutomatenspezifischSC20.AutomatenspezifischWerteLesen")
    End Sub

    Public Sub DataSave()
        Throw New NotImplementedException("AutomatenspezifischSC20.DataSave")
    End Sub

End Class
