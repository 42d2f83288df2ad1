Partial Public Class Allgemein

    ''' <summary>Shows the controller's date and time (not written yet, issue 7).</summary>
    Private Sub DateTime(ByVal Datum As String, ByVal Uhrzeit As String)
        Throw New NotImplementedException("Allgemein.DateTime")
    End Sub

End Class
