' Startup form that settles the language setting before building its controls: the ini file is
' read when it exists and no code is set yet, then the UI culture's two-letter language decides
' the CountryCode value. The form shows a wait cursor from load until it closes.
Imports Microsoft.VisualBasic.Compatibility
Imports System.IO.File
Imports System.Threading

Partial Public Class Start
#Region "Deklarationen"
    Dim fileName As String = GetPath() & "\Sielector.ini"
#End Region 'Deklarationen

    Public Sub New()
        MyBase.New()
        Dim culture As System.Globalization.CultureInfo
        Try
            If Exists(fileName) And CountryCode = Nothing Then ReadIniFile()
            culture = Thread.CurrentThread.CurrentUICulture
            CountryCode = culture.TwoLetterISOLanguageName
            ' The two-letter language names "de" and "en" are mapped; any other language
            ' keeps its two-letter name.
            If CountryCode = "de" Then
                CountryCode = "Deutsch"
            ElseIf CountryCode = "en" Then
                CountryCode = "Englisch"
            End If

            'This call is required by the Windows Form Designer.
            InitializeComponent()
        Catch ex As Exception
            ' Any failure is reported, and the form is still initialized below so it can appear.
            FehlerMeldung.Fehler.Meldung(FehlerMeldung.Fehler.Art.Fehler, "KeinFortschritt", ex.Message, ex.StackTrace)
            InitializeComponent()
        End Try
    End Sub

#Region "Ereignisprozeduren"
    Private Sub Start_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor stays until Start_Closed restores the default.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
    End Sub

    Private Sub Start_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
#End Region 'Ereignisprozeduren

End Class
