' Dialog for choosing a date and a time of day. On load, it puts the previously stored
' EingestelltesDatum and EingestellteUhrzeit into the calendar and the hour and minute spinners.
' OK writes the current choice back into those two members. The constructor sets CountryCode from
' the UI culture before the designer controls are built. Exceptions in the handlers are reported
' as warnings through Fehler.Meldung instead of being passed to the caller.
Imports ModulBasis
Imports FehlerMeldung
Partial Public Class Datum

    Sub New()

        Dim cinfo As System.Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        CountryCode = cinfo.Name

        ' The languages "de" and "en" are renamed whatever the region (e.g. "de-DE"); any other
        ' name is kept unchanged.
        If cinfo.TwoLetterISOLanguageName = "de" Then
            CountryCode = "Deutsch"
        ElseIf cinfo.TwoLetterISOLanguageName = "en" Then
            CountryCode = "Englisch"
        End If

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub

    Private Sub cmdok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdok.Click
        Try
            EingestelltesDatum = MonthCalendar1.SelectionEnd
            ' The time is built as text, e.g. hour 9 and minute 5 give "9:5", then converted to
            ' the member's type; this handler does not close the form, only Cancel does.
            EingestellteUhrzeit = dupStunden.Value & ":" & dupMinuten.Value
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "MausKlickFehler", ex.Message, ex.StackTrace)
        End Try

    End Sub

    Private Sub cmdAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbrechen.Click
        Close()
    End Sub

    Private Sub Datum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A member still at its default value leaves the control's own initial selection in
            ' place.
            If EingestelltesDatum <> Nothing Then
                MonthCalendar1.SelectionEnd = EingestelltesDatum
            End If
            If EingestellteUhrzeit <> Nothing Then
                dupStunden.Value = EingestellteUhrzeit.Hour
                dupMinuten.Value = EingestellteUhrzeit.Minute
            End If
        Catch ex As Exception
            Fehler.Meldung(Fehler.Art.Warnung, "", ex.Message, ex.StackTrace)
        End Try
    End Sub
End Class
