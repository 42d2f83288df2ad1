Option Strict Off
Option Explicit On

Imports BasisModul
Imports System.io
Imports System.Threading
Imports System.Math

Partial Public Class Allgemein
	Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' The number in parentheses matches the entry's array index, so empty strings keep codes with
    ''' no label (6 to 8 here) in place and "(9)" stays at index 9. Removing a blank shifts every
    ''' later code.
    ''' </summary>
    Public destrKreditsystem1() As String = {"Freiverkauf (0)", "BDV (1)", "Executive (2)", "KWM-Prüfer (3)", "duales System nach BDV (4)", "MDB/ICP (5)", "", "", "", "Kellnerschloß (9)"} '8 intentional left blank
    ''' <summary>
    ''' Must keep the same length and order as the German list above, because both are looked up by
    ''' the same code.
    ''' </summary>
    Public enstrKreditsystem1() As String = {"Free vend(0)", "BDV (1)", "Executive (2)", "KWM-Validator (3)", "dual system by BDV (4)", "MDB/ICP (5)", "", "", "", "Waiter lock (9)"}
    ''' <summary>
    ''' Index 3 is empty in this list, so code 3 has no label here while the first list names it.
    ''' </summary>
    Public destrKreditsystem2() As String = {"Freiverkauf (0)", "BDV (1)", "Executive (2)", "", "duales System nach BDV (4)", "MDB/ICP (5)", "G18 (6)", "nur MDB (7)"}
    ''' <summary>
    ''' Kept parallel to the German list above, including the empty entry at index 3.
    ''' </summary>
    Public enstrKreditsystem2() As String = {"Free vend(0)", "BDV (1)", "Executive (2)", "", "dual system by BDV (4)", "MDB/ICP (5)", "G18 (6)", "MDB only (7)"}
    Public destrMuenzsortierer() As String = {"ohne Hardware (0)", "nur elektrische Schließung (1)", "elek. Schließung + Sorter Option (2)"}
    ''' <summary>
    ''' Parallel to the German sorter list: codes 0 to 2 by index.
    ''' </summary>
    Public enstrMuenzsortierer() As String = {"without hardware (0)", "only electronic closing (1)", "elec. closing + sorter option (2)"}


    ''' <summary>
    ''' The bound is the upper index, not the count: Münzwert(19) holds 20 entries (0 to 19), the
    ''' sperren arrays 14 and the others 16.
    ''' </summary>
    Dim Münzwert(19) As DataObj
    Dim MünzenSperrenMit(13) As DataObj
    Dim MünzenSperrenOhne(13) As DataObj
    Dim Münzwertigkeit(15) As DataObj
    Dim Kassennummer(15) As DataObj
    Dim MünzenSperrenGWSMit(15) As DataObj
    Dim MünzenSperrenGWSOhne(15) As DataObj
    Dim MünzeIsToken(15) As DataObj
    Dim MünzeZuTube(15) As DataObj

    Dim ToolTipInfo As New ToolTip


    ''' <summary>ermittelt die Landeseinstellungen des Servers um festzulegen, ob die Sprachumstellung englisch / deutsch erfolgen soll. </summary>
    ''' <remarks></remarks>
    Public Sub New()
        Dim kultur As Globalization.CultureInfo

        ' The UI culture name is usually specific, such as "de-DE"; its language decides the mapping.
        kultur = Thread.CurrentThread.CurrentUICulture
        CountryCode = kultur.Name

        ' Any German or English culture, neutral or regional, is turned into "Deutsch" or "Englisch".
        ' Any other name is left in CountryCode as it is.
        If kultur.TwoLetterISOLanguageName = "de" Then
            CountryCode = "Deutsch"
        ElseIf kultur.TwoLetterISOLanguageName = "en" Then
            CountryCode = "Englisch"
        End If

        
        'This call is required by the Windows Form Designer.
		InitializeComponent()
    End Sub


	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
            ToolTipInfo.Dispose()
            If Not (Me.ParentForm Is Nothing) Then
                obj = Me.ParentForm
            End If
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
	End Sub

    'Allgemein

End Class
