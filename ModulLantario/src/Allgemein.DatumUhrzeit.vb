Partial Public Class Allgemein

    ''' <summary>
    ''' Shows the controller's date "YYMMDD" and time "HHMM", the inverse of txtDatum_Click, and
    ''' hands them to the Datum dialog as its preset.
    ''' </summary>
    Private Sub DatumUhrzeitAnzeigen(ByVal Datum As String, ByVal Uhrzeit As String)
        Try
            Dim D As Integer = CInt(Datum)
            Dim U As Integer = CInt(Uhrzeit)
            EingestelltesDatum = New Date(2000 + D \ 10000, D \ 100 Mod 100, D Mod 100)
            EingestellteUhrzeit = EingestelltesDatum.AddHours(U \ 100).AddMinutes(U Mod 100)
            txtDatum.Text = String.Format("{0:d}", EingestelltesDatum) & "      " & String.Format("{0:t}", EingestellteUhrzeit)
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Information, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

End Class
