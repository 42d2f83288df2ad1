' Sets CountryCode from the UI culture before building the form.
Imports System.Threading

Partial Public Class Status

    Public Sub New()
        MyBase.New()

        System.Windows.Forms.Application.DoEvents()
        Dim culture = Thread.CurrentThread.CurrentUICulture
        ' Other languages keep the full culture name, for example "fr-FR".
        CountryCode = culture.Name
        If culture.TwoLetterISOLanguageName = "de" Then
            CountryCode = "Deutsch"
        ElseIf culture.TwoLetterISOLanguageName = "en" Then
            CountryCode = "Englisch"
        End If
        InitializeComponent()
    End Sub

End Class
