Option Explicit On

Imports BasisModul
Imports C1.C1Excel
Imports System.ComponentModel

Partial Public Class DosierungHeiss
    Inherits System.Windows.Forms.UserControl
#Region "Declarations"


    'Limits
    Private AnzMotoren As Integer = WV_DUMMY
    ''' <summary>
    ''' This is a separate limit from the size of MotorGroupBase and does not change it.
    ''' </summary>
    Private AnzMotorgruppen As Integer = 5 '2 Kaffee mahlen, +baum x 2 +dosiren
    Private AnzProdukte As Integer = 33
    ''' <summary>
    ''' VB array bounds are inclusive, so this gives six entries, 0 to 5.
    ''' </summary>
    Private Ventilwasserlaufzeit(5) As DataObj

    ''' <summary>
    ''' The upper bound MTP_KAFFEE2 - 1 = 9 gives ten entries, indices 0 to 9; the four calibration
    ''' arrays share this size.
    ''' </summary>
    Private KalLZ_Produkt(MTP_KAFFEE2 - 1) As DataObj
    Private KalDZ_Produkt(MTP_KAFFEE2 - 1) As DataObj
    Private KalMenge_Produkt(MTP_KAFFEE2 - 1) As DataObj
    Private KalXMenge_Produkt(MTP_KAFFEE2 - 1) As DataObj

    ''' <summary>
    ''' Three entries, 0 to 2.
    ''' </summary>
    Private Display_Druckwert(2) As Integer

    ''' <summary>
    ''' Fifteen entries, 0 to 14.
    ''' </summary>
    Private Ersatzmotor(14) As ErsatzMotorDef

    Private Gadget_Mousebuttondownflag As Boolean = False
    Private TestStatus As TS_Def = TS_Def.OK
    Private TSFlag_WZLZ As Boolean = False
    Private TSFlag_WZ As Boolean = False
    Private TSFlag_LZ As Boolean = False
    Private TSFlag_ZuwahlWZLZ As Boolean = False
    Private TSFlag_BrewZuwahlMax As Boolean = False
    Private TSFlag_Preinfusion As Boolean = False
    Private TSFlag_Warning As Boolean = False

    Private boolWartezeitänderungStart As Boolean = True
    Private boolLaufzeitänderungStart As Boolean = True
    Private boolLaufzeitänderungDurchführen As Boolean = False  'False Änderung in DB und speichern Werte in temporäre Felder
    Private boolWartezeitänderungDurchführen As Boolean = False

    'Kalibrierdaten aus Datenbank (enthält auch 4 Verzögerungszeiten für 4 Produkte)
    Private KalibrierFaktor_ProduktMotor(MTP_KAKAO - 1) As Double 'Einlesen aus Datenbank bei Load, schreiben nur bei Verlassen der Kalibrierung
    Private ToolTipInfo As New ToolTip
    Private MixerdrehzahlEnde As Integer = 100 ' insofern am Codestecker eingestellt, Neu Mixer nimmt dieselbe Drehzahl wie der Brüher
    Private BrewerSeriesInstant() As Integer = {3, 5, 4}

    'Error Definition
    Private MotorBase(HGF_ADDVANI - 1) As MotorDef
    ''' <summary>
    ''' The upper bound MTP_TOPPING = 14 gives 15 entries, 0 to 14, no matter what AnzMotorgruppen
    ''' is set to.
    ''' </summary>
    Private MotorGroupBase(MTP_TOPPING) As MotorGroupDef 'jede od.  jedes 2. Motorgruppe
    Private boolZweipunktKalib As Boolean = False
    Private boolPlausibilitätsprüfung As Boolean = False   'True warten nach Drehzahlwechsel

    Private HGSelectedPZFeld As New SortedList

    Public Produktnummer As Integer = -1

    Public Motor As Integer = -1

    Public DisplayDiagrammFlag As Boolean = False

    ' Soll der Wert in der Pullliste angezeigt sein Oder eine separate Feinabgleich-Liste
    Public boolExtraNeu As Boolean = True

    'Variablend ür downloadIconsOnFlashcard
    Private Werte As Long() = {1, 2, 4, 8, 16, 32, 64, 128, 256, 512, 1024, 2048, 4096, 8192, 16384, 32768,
    1, 2, 4, 8, 16, 32, 64, 128, 256, 512, 1024, 2048, 4096, 8192, 16384, 32768}
    Private SelectedIndex As New SortedList
#End Region
    Public Sub New()
        Application.DoEvents()

        'Die CurrentThread = Bestimmen, welche Culture verwendet werden soll.
        'UICulture = Ressourcendatei.

        Dim aktuelleCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentUICulture
        Countrycode = aktuelleCulture.TwoLetterISOLanguageName
        ' The languages "de" and "en" are mapped whatever the region (e.g. "de-DE"); any other
        ' language keeps its two-letter name.
        If Countrycode = "de" Then
            Countrycode = "Deutsch"
        ElseIf Countrycode = "en" Then
            Countrycode = "Englisch"
        End If

        InitializeComponent()

        ' Must stay after InitializeComponent, because the WithEvents controls are Nothing until
        ' then.
        Display_Motorgruppe(-1)
    End Sub

    'UserControl Überschreibungen löschen Komponenten.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ToolTipInfo.Dispose()
            ' components can be Nothing, so it is checked before Dispose.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
