' Declares the state of a Windows Forms user control that maps selections to slots and shows
' prices, product texts, lock status and print settings. The class is partial and designer-marked.
' Its fields are fixed-size arrays of DataObj values, each paired with plain string or integer
' arrays and flags, and any member of the class can read and write them. The constructor builds
' the designer controls, and Dispose releases the separately created tooltip along with the
' designer components.
Imports BasisModul
Imports LanveTec
Imports NordaTra
Imports GarreZo
Imports C1.C1Excel
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports Anwahl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Zuordnung_BaristaUno
    Inherits System.Windows.Forms.UserControl

#Region "Dekleration"

    'für das Drucken
    Dim printFont As Font
    Dim ÜberschriftFont As Font
    Dim ZwischenüberschriftFont As Font 'für Zwischenüberschrift "Einstellungen"
    Dim ZwischenüberschriftFont1 As Font 'für Zwischenüberschrift "Schacht,Bezeichnung,Wahl,Gesperrt usw."
    Dim HeaderFont As Font 'für Kopfzeile
    Dim PrintPage As Integer 'für Seitennumerierung

    Dim m_IData As CIData
    Dim Nachkommastellen As DataObj
    Dim Ländercode As DataObj
    Dim Währung As DataObj
    ''' <summary>
    ''' These plain-typed fields have no link to the DataObj fields above, so they change only when
    ''' code assigns them.
    ''' </summary>
    Dim intNachkommastellen As Integer
    Dim strWährung As String
    Dim SondereinstellungenB As DataObj
    Dim strSondereinstellungenb As String

    '---08.09.2010---
    Dim Variante As DataObj

    ''' <summary>
    ''' VB array bounds are upper indices, so (108) gives 109 entries, indexed 0 to 108.
    ''' </summary>
    Dim ProduktIDX(108) As String ' Produkt-Objekt
    Dim Produkttext(108) As DataObj           ' Beschriftung der Produkte
    Dim boolStart As Boolean

    ''' <summary>
    ''' An upper bound of 15 gives 16 entries (0 to 15), the same count as NO_OF_KEYS_ON_PAD.
    ''' </summary>
    Dim WahlZuSchacht(15) As DataObj  'globales Array für die Wahlzuordnung zum Schacht
    Dim Wahlnummer As Integer
    Dim Schachtzuordnung(15) As String 'globales Array für die Schachtzuordnung
    Dim VergleichSchacht(15) As String

    'Für Sperrzeiten
    Dim SperrenWahl(15) As DataObj 'globales Array für die gespererten Wahlen
    Dim WahlStatus(15) As String 'globales Array für die Status der Wahlen !!!
    Dim SperrzeitenAktiv As DataObj

    'Für Preise
    Dim Preis1(59) As DataObj
    ''' <summary>
    ''' Each (59) array has 60 slots. The DataObj arrays and the Str arrays below share that size,
    ''' so one index can address the matching slot in each.
    ''' </summary>
    Dim Preis2(59) As DataObj 'globales Array für die Preise
    Dim Displaybezeichnung(59) As DataObj  'globales Array für die Displaybezeichnung
    Dim PreisCash(59) As DataObj
    'NEU
    Dim PreisListe1(59) As DataObj
    Dim PreisListe2(59) As DataObj
    Dim StrPreis1(59) As String
    Dim StrPreis2(59) As String
    Dim StrPreisCash(59) As String
    Dim StrPreisListe1(59) As String
    Dim StrPreisListe2(59) As String
    Dim StrDisplaybezeichnung(59) As String
    Dim boolDrucken As Boolean
    'NEU

    Dim Auswahlbetätigt As Boolean

    Dim ImagePath As String
    Dim ImageFile As String

    Dim strVariante As String

    ''' <summary>
    ''' Both flags start explicitly at False.
    ''' </summary>
    Dim boolAllePreiseÄndern As Boolean = False
    Dim boolÄnderungsabfrage As Boolean = False

    ''' <summary>
    ''' An upper bound of 46 gives 47 entries.
    ''' </summary>
    Dim s_selectionTexts(46) As String

    Dim i_buttonChecked As Integer

    ''' <summary>
    ''' 32 is only the starting capacity; the ArrayList grows as items are added.
    ''' </summary>
    Dim al_prices As New ArrayList(32)

    Public Const NO_OF_KEYS_ON_PAD As Integer = 16


    ''' <summary>
    ''' This ToolTip is created without the components container, so components.Dispose does not
    ''' release it and Dispose must release it explicitly.
    ''' </summary>
    Private ToolTipInfo As New ToolTip()

    ' Load language-depending strings
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(zuordnung_dratera))

#End Region

    ''' <summary>
    ''' InitializeComponent runs before anything else, so the designer controls exist before any
    ''' other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base class dispose run even if disposing the tooltip or the
        ' components throws.
        Try
            ' When disposing is False, the call comes from finalization and the managed objects
            ' are left alone. The tooltip is released only when components is also set.
            If disposing AndAlso components IsNot Nothing Then
                ToolTipInfo.Dispose()
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents optAnwahl3 As ModulLantario.Userwahl
    Friend WithEvents optAnwahl2 As ModulLantario.Userwahl
    Friend WithEvents txtWahl1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents optAnwahl1 As ModulLantario.Userwahl
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tt_help As System.Windows.Forms.ToolTip
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents Preisanzeige16 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige15 As ModulLantario.Preisanzeige
    Friend WithEvents txtWahl8 As System.Windows.Forms.TextBox
    Friend WithEvents Preisanzeige13 As ModulLantario.Preisanzeige
    Friend WithEvents txtWahl7 As System.Windows.Forms.TextBox
    Friend WithEvents Preisanzeige12 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige11 As ModulLantario.Preisanzeige
    Friend WithEvents txtWahl6 As System.Windows.Forms.TextBox
    Friend WithEvents Preisanzeige10 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige9 As ModulLantario.Preisanzeige
    Friend WithEvents txtWahl5 As System.Windows.Forms.TextBox
    Friend WithEvents Preisanzeige8 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige7 As ModulLantario.Preisanzeige
    Friend WithEvents txtWahl4 As System.Windows.Forms.TextBox
    Friend WithEvents Preisanzeige6 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige5 As ModulLantario.Preisanzeige
    Friend WithEvents txtWahl3 As System.Windows.Forms.TextBox
    Friend WithEvents Preisanzeige4 As ModulLantario.Preisanzeige
    Friend WithEvents Preisanzeige3 As ModulLantario.Preisanzeige
    Friend WithEvents txtWahl2 As System.Windows.Forms.TextBox

End Class
