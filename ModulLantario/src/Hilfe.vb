Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class Hilfe

    Dim MyPath As String = IO.Path.Combine(GetPath(), "Hilfe")

    Private Sub cmdStarten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStarten.Click
        Try
            If optWin.Checked = True Then
                Dim Webseite As String = IO.Path.Combine(MyPath, "Microsoft_HTML_Help", "SielectorHIlfe.chm")
                Process.Start(Webseite)
            Else
                Dim Webseite As String = IO.Path.Combine(MyPath, "FlashHelp", "SielectorHIlfe.htm")
                Process.Start(Webseite)
            End If
            ' Reached only when Process.Start did not throw, so on failure the dialog stays open
            ' after the error message.
            Me.Close()
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try
    End Sub

    Public Sub New()
        Dim nc As Globalization.CultureInfo
        nc = System.Threading.Thread.CurrentThread.CurrentUICulture
        CountryCode = nc.Name
        ' The languages "de" and "en" are mapped whatever the region (e.g. "de-DE"); any other
        ' culture name stays unchanged in CountryCode.
        If nc.TwoLetterISOLanguageName = "de" Then
            CountryCode = "Deutsch"
        ElseIf nc.TwoLetterISOLanguageName = "en" Then
            CountryCode = "Englisch"
        End If

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem Aufruf InitializeComponent() hinzu.
    End Sub

    Private Sub Hilfe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' HTML help is preselected on every load.
            optHtml.Checked = True
        Catch ex As Exception
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Laufzeit, "", ex.Message, ex.StackTrace)
        End Try

    End Sub
End Class
