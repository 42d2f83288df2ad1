Partial Public Class ZuordnungHG

    ' The handlers of the HPE lock-state controls built in ZuordnungHG.2.vb are not written yet
    ' (issue 7).

    Private Sub WahleinstellungStateChange(ByVal sender As Object, ByVal State As Byte)
        Throw New NotImplementedException("ZuordnungHG.WahleinstellungStateChange")
    End Sub

    Private Sub WahleinstellungLeave(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotImplementedException("ZuordnungHG.WahleinstellungLeave")
    End Sub

End Class
