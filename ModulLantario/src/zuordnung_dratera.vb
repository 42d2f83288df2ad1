' Holds the state of a Windows Forms user control: print fonts and a page counter, product, price
' and selection arrays, and flags. The constructor sets up the control's components. Fields
' initialised inline, such as the tooltip, the ArrayList and the ResourceManager, are ready before
' that constructor body runs.
Imports System.Drawing.Printing
Imports BasisModul
Imports C1.C1Excel
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Resources
Partial Public Class zuordnung_dratera
    Inherits System.Windows.Forms.UserControl
    Private printFont As System.Drawing.Font
    Private ÜberschriftFont As System.Drawing.Font
    Private ZwischenüberschriftFont As System.Drawing.Font
    Private ZwischenüberschriftFont1 As System.Drawing.Font
    Private HeaderFont As System.Drawing.Font
    Private PrintPage As Integer

    Dim m_IData As CIData

    Dim Nachkommastellen As DataObj
    Dim Ländercode As DataObj
    Dim Währung As DataObj
    Dim intNachkommastellen As Integer
    Dim strWährung As String

    Dim SondereinstellungenB As DataObj
    Dim strSondereinstellungenb As String

    Dim Variante As DataObj

    ''' <summary>
    ''' A bound of 108 gives 109 slots, indices 0 to 108, the same size as Produkttext.
    ''' </summary>
    Dim ProduktIDX(108) As String
    Dim Produkttext(108) As DataObj
    Dim boolStart As Boolean
    ''' <summary>
    ''' A bound of (1, 15) gives 2 × 16 = 32 entries, the shape shared by the four arrays below.
    ''' </summary>
    Dim WahlZuSchacht(1, 15) As DataObj
    Dim Wahlnummer As Integer
    Dim Schachtzuordnung(1, 15) As String
    Dim VergleichSchacht(1, 15) As String
    Dim SperrenWahl(1, 15) As DataObj
    Dim WahlStatus(1, 15) As String
    Dim SperrzeitenAktiv As DataObj

    ''' <summary>
    ''' Each bound of 59 gives 60 entries, matching the String arrays that follow.
    ''' </summary>
    Dim Preis1(59) As DataObj
    Dim Preis2(59) As DataObj
    Dim Displaybezeichnung(59) As DataObj
    Dim PreisCash(59) As DataObj
    Dim PreisListe1(59) As DataObj
    Dim PreisListe2(59) As DataObj

    Dim StrPreis1(59) As String
    Dim StrPreis2(59) As String
    Dim StrPreisCash(59) As String
    Dim StrPreisListe1(59) As String
    Dim StrPreisListe2(59) As String
    Dim StrDisplaybezeichnung(59) As String

    Dim boolDrucken As Boolean

    Dim Auswahlbetätigt As Boolean

    Dim ImagePath As String
    Dim ImageFile As String

    Dim strVariante As String

    Dim boolAllePreiseÄndern As Boolean = False
    Dim boolÄnderungsabfrage As Boolean = False

    Dim s_selectionTexts(46) As String
    Dim i_buttonChecked As Integer

    ''' <summary>
    ''' The 32 sets only the initial capacity. Count starts at 0.
    ''' </summary>
    Dim al_prices As New ArrayList(32)

    Dim boolUm1 As Boolean

    Public Const NO_OF_KEYS_ON_PAD As Integer = 10

    Private ToolTipInfo As New ToolTip()

  ''' <summary>
  ''' Looks up resources by this control's type name.
  ''' </summary>
  Private resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(zuordnung_dratera))

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
