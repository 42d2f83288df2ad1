Imports System.Resources
Imports System.Reflection
Imports FehlerMeldung.Fehler
Imports System.Runtime.InteropServices
Module mod_Declare
    Public CountryCode As String
    Public Const COUNTRY_GER As String = "Deutsch"
    Public Const COUNTRY_ENG As String = "Englisch"
    Public Const COUNTRY_FRA As String = "French"
    Public Function MyResourcetext(ByVal Anzeige As String) As String

        Try
            ' A new ResourceManager is created on every call. A key that is not in the resources
            ' makes GetString return Nothing without reaching the Catch.
            Dim objResourceMgr As New ResourceManager("NordaTra.NordaTra", _
                                                      Assembly.GetExecutingAssembly())

            Dim StrText As String = objResourceMgr.GetString(Anzeige)

            Return StrText
        Catch ex As Exception
            Meldung(Art.Info, "KeineRessource+", Anzeige, ex.Message, ex.StackTrace)
            Return Nothing
        End Try
    End Function
    Public varifx As Integer
End Module
