Imports BasisModul
Imports GarreZo
Imports System.Timers
Imports CommonDialog = Microsoft.VisualBasic.Compatibility.VB6.CommonDialog
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ZuordnungCis500_21Wahlen
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Wahleinstellung3 As Wahleinstellung
    Friend WithEvents Preisanzeige2 As Preisanzeige
    Friend WithEvents Wahleinstellung2 As Wahleinstellung

#Region ".. Declarations .."

    Private printFont As Font
    Private ÜberschriftFont As Font
    Private ZwischenüberschriftFont As Font
    Private ZwischenüberschriftFont1 As Font
    Private HeaderFont As Font
    Private PrintPage As Integer

#Region ".. Verbindung zum CIGateway .."
    Private m_IData As BasisModul.CIData
    ' Global type library variable (Assembly)
#End Region

#Region ".. alle Definitionen der Arrays .."
    Private SperrzeitenAktiv As BasisModul.DataObj
    ''' <summary>
    ''' Shape (1, 20) gives 2 × 21 = 42 entries. The first index is 0 or 1, the second 0 to 20, one
    ''' per selection.
    ''' </summary>
    Private WahlZuSchacht(1, 20) As DataObj        '//Array der Struktur der Maschine => Ebene/Schacht/Spiraldefinitionen

    ''' <summary>
    ''' Produkttext has 109 slots, index 0 to 108. StrProdukttext below has the same bound and must
    ''' stay in step with it.
    ''' </summary>
    Dim Produkttext(108) As DataObj                '//Array mit den Preistexten im Informationstext

    ''' <summary>
    ''' VB array bounds are inclusive, so every array declared with MaxWahl has 61 slots, index 0 to
    ''' 60. Changing MaxWahl resizes all six DataObj price arrays and their six string mirrors
    ''' together.
    ''' </summary>
    Dim Preis1(MaxWahl) As DataObj                '//Aktueller Preis am Automaten nächster Verkauf
    Dim Preis2(MaxWahl) As DataObj
    Dim Displaybezeichnung(MaxWahl) As DataObj    '//Bestimmt ein Produkt für die max. 21 Displaytexte
    Dim PreisCash(MaxWahl) As DataObj
    Dim PreisListe1(MaxWahl) As DataObj
    Dim PreisListe2(MaxWahl) As DataObj


    ''' <summary>
    ''' SperrenWahl uses the same (1, 20) shape as WahlZuSchacht, so a lock entry lines up with its
    ''' shaft entry.
    ''' </summary>
    Dim SperrenWahl(1, 20) As DataObj

    Dim Variante As DataObj
    Dim Nachkommastellen As DataObj
    Dim Ländercode As DataObj
    Dim Währung As DataObj                              'WährungsSign
    Dim Zusatz As DataObj                               'Zusatztext wechselt 3 sec. mit dem Preis

    ''' <summary>
    ''' WahlStatus, Schachtzuordnung and VergleichSchacht share the (1, 20) shape of WahlZuSchacht.
    ''' An element pair (i, j) in one refers to the same selection in the others.
    ''' </summary>
    Dim WahlStatus(1, 20) As String           'Frei=0/besetzt=1/gesperrt=2/verdeckt=3
    Dim Schachtzuordnung(1, 20) As String     'Line+Saeule als Starttext
    Dim VergleichSchacht(1, 20) As String     'Wird nur einmal mit dem Starttext geladen zum Vergleich

    Dim LetzterIndex As String
    Dim Wahlnummer As Integer
    Dim boolUm1 As Boolean                    ' setzt voraus das die Wahlen 1 bis 12 mit Lantario Optionsbuttons belegt sind

    Private StrProdukttext(108) As String
    ''' <summary>
    ''' These string arrays mirror the DataObj arrays of the same name one to one and share the
    ''' MaxWahl bound. An index valid in one must be valid in its partner.
    ''' </summary>
    Private StrPreis1(MaxWahl) As String
    Private StrPreis2(MaxWahl) As String
    Private StrDisplaybezeichnung(MaxWahl) As String
    Private StrPreisCash(MaxWahl) As String
    Private StrPreisListe1(MaxWahl) As String
    Private StrPreisListe2(MaxWahl) As String

    ''' <summary>
    ''' Displaytext holds 21 entries, index 0 to 20, one per selection. Displaybezeichnung is sized
    ''' by MaxWahl and holds 61, so the two cannot be indexed interchangeably above 20.
    ''' </summary>
    Private Displaytext(20) As String

#End Region

    ''' <summary>
    ''' Created by a field initializer, so it exists before InitializeComponent runs.
    ''' </summary>
    Dim ToolTipInfo As New ToolTip

    Dim boolDrucken As Boolean
    Dim Auswahlbetätigt As Boolean

    Private ImagePath As String
    Private ImageFile As String

    Private strVariante As String
    Private intNachkommastellen As Integer
    Private strWährung As String

    '.. Diese Variable soll als globale Variable das Ändern aller Preise unterstützen ..
    Private boolAllePreiseÄndern As Boolean = False
    Private boolÄnderungsabfrage As Boolean = False

    '.. Zuordnung der Produkte zum Optionsindex  ..
    Dim SelectProduktIndex As New SortedList

#End Region

    '.. FrameNewStart wird global auf null zu begin mit //OnCheckedChanged bei OnClicked invertiert  ..
    Private boolFrameNewStart As Boolean = False

    ''' <summary>
    ''' Child controls exist only after InitializeComponent, so nothing that touches them may run
    ''' before this call. Field initializers such as ToolTipInfo and SelectProduktIndex have already
    ''' run by then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base UserControl is always disposed, even if disposing the
        ' component container throws.
        Try
            ' The container is Nothing when the designer created no components that need it. When
            ' disposing is False (finalizer path), managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub ZuordnungCis500_21Wahlen_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ToolTipInfo.Dispose()
    End Sub

End Class
