' Declares the state of the Statistik dialog, a subclass of BasisModul.BasisDialog, and the
' Imports lets members of BasisModul.MyGlobals be used unqualified. It holds fonts and Integer
' counters next to the print components, and BasisModul.DataObj fields grouped into regions for
' machine, money, sale-value, container, door-opening and general data. It also holds sales
' counters, ListViewItem fields, bit-valued constants and the Windows Forms controls the dialog is
' built from. Every sized DataObj array takes its bound from a literal or from MAXWAHLEN, while
' the door-opening and string arrays are left unsized and stay Nothing until given a size.
Imports BasisModul.MyGlobals

Partial Public Class Statistik
    Inherits BasisModul.BasisDialog


    ''' <summary>
    ''' At class level a Dim field is Private to the class. The eight fonts have no initializer, so
    ''' they are Nothing until code assigns them, and any drawing with them must come after that
    ''' assignment.
    ''' </summary>
    Dim printFont As System.Drawing.Font
    Dim BoldFont As System.Drawing.Font
    Dim ÜberschriftFont As System.Drawing.Font
    Dim ZwischenüberschriftFont As System.Drawing.Font
    Dim HeaderFont As System.Drawing.Font
    Dim HeaderFontKlein As System.Drawing.Font
    Dim printFontKlein As System.Drawing.Font
    Dim BoldFontKlein As System.Drawing.Font

    ''' <summary>
    ''' Integer fields start at 0 for each new dialog instance and keep their value between method
    ''' calls, so any count held here carries over from one use to the next unless code resets it.
    ''' </summary>
    Dim PrintPage As Integer
    Dim ZeilenAnzahl As Integer

    Dim fileName As String

    Dim boolGeldkartenverkäufe As Boolean

    Dim NeueSeite As Integer
    Dim StartZeile As Integer
    Dim StartZeileBar As Integer
    Dim StartZeileKarte As Integer
    Dim MaxZeilen As Integer

#Region "DatenGeneral"

    Dim Automatennummer As BasisModul.DataObj

    Dim Datum As BasisModul.DataObj

    Dim Uhrzeit As BasisModul.DataObj

    Dim Betriebsstunden As BasisModul.DataObj

    Dim Steuerungsspannung As BasisModul.DataObj

    Dim Automatentyp As BasisModul.DataObj

    Dim Variante As BasisModul.DataObj

    Dim Steuerungsbezeichnung As BasisModul.DataObj

    Dim Steuerungssoftware As BasisModul.DataObj

    Dim Remotesoftware As BasisModul.DataObj

    Dim Modemsoftware As BasisModul.DataObj

#End Region
#Region "DatenGeld"
    ''' <summary>
    ''' Each array has the slots of the loop in WerteLesen that reads it: coins, tokens and tubes
    ''' _1 to _6, notes _1 to _5, the selections _1 to MAXWAHLEN + 1.
    ''' </summary>
    Dim Münzannahme(5) As BasisModul.DataObj
    Dim MünzenRückstellung(5) As BasisModul.DataObj
    Dim MünzenInitialisierung(5) As BasisModul.DataObj

    Dim Tokenannahme(5) As BasisModul.DataObj
    Dim TokenRückstellung(5) As BasisModul.DataObj
    Dim TokenInitialisierung(5) As BasisModul.DataObj

    ''' <summary>
    ''' Bound 4 gives five elements, indices 0 to 4, which is one fewer than the bound-5 coin and
    ''' token arrays above.
    ''' </summary>
    Dim Banknotenannahme(4) As BasisModul.DataObj
    Dim BanknotenRückstellung(4) As BasisModul.DataObj
    Dim BanknotenInitialisierung(4) As BasisModul.DataObj

    ''' <summary>
    ''' These totals are single fields beside the per-slot arrays, so nothing in the declarations
    ''' ties them to the sum of those slots.
    ''' </summary>
    Dim MünzwertGesamt As BasisModul.DataObj
    Dim TubenwertGesamt As BasisModul.DataObj

    Dim BanknotenwertGesamt As BasisModul.DataObj
#End Region
#Region "DatenVerkaufswerte"
    ''' <summary>
    ''' MAXWAHLEN is 250, so each selection array has 251 elements, indices 0 to 250. The constant
    ''' can be used here although it is declared further down, because class-level constants are in
    ''' scope throughout the class.
    ''' </summary>
    Dim WahlVonPreis(MAXWAHLEN) As BasisModul.DataObj

    Dim AnwahlPreisA(MAXWAHLEN) As BasisModul.DataObj
    Dim AnwahlPreisB(MAXWAHLEN) As BasisModul.DataObj
    Dim AnwahlPreisC(MAXWAHLEN) As BasisModul.DataObj

    Dim AnwahlVerkäufe(MAXWAHLEN) As BasisModul.DataObj
    Dim AnwahlGesamtverkäufe(MAXWAHLEN) As BasisModul.DataObj

    Dim AnwahlTestverkäufe(MAXWAHLEN) As BasisModul.DataObj
    Dim AnwahlGesamttestverkäufe(MAXWAHLEN) As BasisModul.DataObj

    Dim AnwahlFreiverkäufe(MAXWAHLEN) As BasisModul.DataObj
    Dim AnwahlGesamtfreiverkäufe(MAXWAHLEN) As BasisModul.DataObj

    Dim AnwahlLeeranwahlen(MAXWAHLEN) As BasisModul.DataObj

    'Verkäufe aufgetrennt nach Preiskanal !!
    Dim AnwahlVerkaeufe_Pl0(MAXWAHLEN) As BasisModul.DataObj
    Dim AnwahlGesamtverkaeufe_Pl0(MAXWAHLEN) As BasisModul.DataObj

    ''' <summary>
    ''' Pl0, Pl1 and Pl2 form three pairs of the same shape, each array 251 elements long, so one
    ''' index is valid in all six and in the other selection arrays alike. Changing MAXWAHLEN
    ''' resizes them all together.
    ''' </summary>
    Dim AnwahlVerkaeufe_Pl1(MAXWAHLEN) As BasisModul.DataObj
    Dim AnwahlGesamtverkaeufe_Pl1(MAXWAHLEN) As BasisModul.DataObj

    Dim AnwahlVerkaeufe_Pl2(MAXWAHLEN) As BasisModul.DataObj
    Dim AnwahlGesamtverkaeufe_Pl2(MAXWAHLEN) As BasisModul.DataObj
#End Region
#Region "DatenBehälterinhalte"
    ''' <summary>
    ''' Displaybezeichnung follows the 251-element selection sizing, while the two tube arrays take
    ''' bound 5 and so have six elements each, the same as the coin and token arrays.
    ''' </summary>
    Dim Displaybezeichnung(MAXWAHLEN) As BasisModul.DataObj
    Dim TubenwertAutomat(5) As BasisModul.DataObj
    Dim TubeninhaltAutomat(5) As BasisModul.DataObj
#End Region
#Region "DatenTüröffnungen"
    ''' <summary>
    ''' Declared with no bounds, these three arrays are Nothing until a ReDim or assignment gives
    ''' them a size, and reading Length or an element before that throws a NullReferenceException.
    ''' Each is sized on its own, so they line up index for index only if all three receive the same
    ''' length.
    ''' </summary>
    Dim ÖffnungsdatumAutomat() As BasisModul.DataObj
    Dim ÖffnungsuhrzeitAutomat() As BasisModul.DataObj
    Dim ÖffnungsartAutomat() As BasisModul.DataObj
#End Region

#Region "DatenAllgemein"

    Dim DTSVersion As BasisModul.DataObj
    Dim DTSRevision As BasisModul.DataObj
    Dim Nachkommastellen As BasisModul.DataObj
    Dim Ländercode As BasisModul.DataObj
    Dim Währung As BasisModul.DataObj

    Dim Filterzähler As BasisModul.DataObj
    Dim Servicezähler As BasisModul.DataObj

    Dim SondereinstellungenF As BasisModul.DataObj
    Dim strSondereinstellungenF As String

    Dim strDatum As String
    Dim strUhrzeit As String

#End Region
#Region "DatenJournal"

    Dim JournalAnzahl As Integer

    Dim Eintrag As BasisModul.Journal

#End Region

    ''' <summary>
    ''' The sales counters start at 0. i_GesamtVerkauf is a separate field, so it stays equal to the
    ''' sum of the per-kind counters only where code sets it that way.
    ''' </summary>
    Dim i_Barverkauf As Integer
    Dim i_Cashless1Verkauf As Integer
    Dim i_Cashless2Verkauf As Integer

    Dim i_TokenVerkauf As Integer

    Dim i_MischVerkauf As Integer


    Dim i_GesamtVerkauf As Integer

    Dim intFehleranzahl As Integer

    Dim intÖffnungsanzahl As Integer
    Dim intReinigungsanzahl As Integer


    ''' <summary>
    ''' As a field, this loop variable keeps its value after a loop ends and is shared by every
    ''' method of the class. Two methods that both loop with it must therefore not be active at the
    ''' same time, or one overwrites the other's position.
    ''' </summary>
    Dim i As Integer

    Dim ToolTipInfo As ToolTip

    '-----Listview Neu-----
    Dim lsvMünzenNeu As ListViewItem
    ''' <summary>
    ''' A ListViewItem can belong to only one ListView at a time. Adding an item that already sits
    ''' in a list throws an ArgumentException, so reusing one of these fields for another row needs
    ''' a new item or a Clone.
    ''' </summary>
    Dim lsvTokenNeu As ListViewItem
    Dim lsvBanknotenNeu As ListViewItem

    Dim lsvAnwahlNeu As ListViewItem
    Dim lsvTubenNeu As ListViewItem

    Dim lsvBarverkäufeNeu As ListViewItem
    Dim lsvGeldkartenverkäufeNeu As ListViewItem

    Dim lsvÖffnungenNeu As ListViewItem
    Dim lsvReinigungenNeu As ListViewItem

    Dim lsvFehlerNeu As ListViewItem

    Dim lsvJournalNeu As ListViewItem

    Dim ExcelpfadStatistik As String


    ''' <summary>
    ''' Zahlungsliste is Nothing until a New List is assigned, so calling Add or Count on it before
    ''' then throws a NullReferenceException.
    ''' </summary>
    Dim Zahlungsliste As List(Of Zahlungen)
    Dim Gesamtverkaufswert As Verkaufswerte

    Dim NeuerStart As Start

#Region "Objekte"

    ''' <summary>
    ''' These string arrays have no bounds and are Nothing until assigned, so neither their Length
    ''' nor any element can be read before that.
    ''' </summary>
    Dim Verkaufswährung() As String
    Dim Befehle() As String
    Dim Tasten() As String


#End Region
#Region "Datenobjekte"
    Dim boolBargeldverkauf As Boolean
    Dim strWährung As String
    Dim IntNachkommastellen As Integer
    Dim strSteuerungsSoftware As String
    Dim StSw As String
    Dim Index As Integer

#End Region

    Dim Onlinemodul As String
    Dim SoftwareIDENT As String

    Dim Steuerungsvariante As TypSteuerung


#Region "Konstanten"
    ''' <summary>
    ''' Its type comes from the literal 250, an Integer. Every selection array above uses it as its
    ''' upper bound, so raising it by one adds one element to each of them.
    ''' </summary>
    Const MAXWAHLEN = 250

    'Gemac
    Const GB_CALLBACK As Integer = &H80
    ''' <summary>
    ''' The eight GB_ values are the single bits &amp;H80 down to 1, so together they fill one byte,
    ''' and any set of them can be combined with Or and tested with And. For example, GB_PUTDEX Or
    ''' GB_GETDEX is &amp;H21 = 33, and 33 And GB_GETCARD is 0.
    ''' </summary>
    Const GB_DEXCALL As Integer = &H40
    Const GB_PUTDEX As Integer = &H20
    Const GB_PUTBLOCK As Integer = &H10
    Const GB_ERASEALL As Integer = 8
    Const GB_GETCARD As Integer = 4
    Const GB_GETGK As Integer = 2
    Const GB_GETDEX As Integer = 1

    ''' <summary>
    ''' The thirteen MENU_ values are the bits 2^0 to 2^12, so all of them combined with Or give
    ''' 8191. For example, MENU_C Or MENU_A is 72, and 72 And MENU_I is 0, which shows MENU_I is not
    ''' in that set.
    ''' </summary>
    Const MENU_E As Integer = 1
    Const MENU_L As Integer = 2
    Const MENU_T As Integer = 4
    Const MENU_C As Integer = 8
    Const MENU_I As Integer = 16
    Const MENU_S As Integer = 32
    Const MENU_A As Integer = 64
    Const MENU_H As Integer = 128
    Const MENU_P As Integer = 256
    Const MENU_F As Integer = 512
    Const MENU_U As Integer = 1024
    Const MENU_G As Integer = 2048
    Const MENU_K As Integer = 4096

    'SLE500
    Const JS_GELDKARTE As Integer = 63
    ''' <summary>
    ''' These three are not single bits: 63 And 31 is 31, and 63 And 62 is 62. A value of 63 would
    ''' therefore also pass a mask test for either other constant, so they stay distinct only when
    ''' compared with =.
    ''' </summary>
    Const JS_FÜHRERSCHEIN As Integer = 62
    Const JS_NOCARD As Integer = 31
#End Region
#Region "Meldungstexte"
    Dim DEB_Text As GarreZo.Debugcodes
    Dim Meldungs_Text As GarreZo.Meldungcodes
#End Region


    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control field reachable across the assembly, and WithEvents lets methods
    ''' subscribe with a Handles clause; assigning a new object to such a field moves those handlers
    ''' from the old object to the new one. Timer1 is a Windows Forms timer, so its Tick event runs
    ''' on the UI thread and does nothing until Enabled is set or Start is called.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tpStatistik2 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents Annahmen As System.Windows.Forms.TabPage
    Friend WithEvents fraToken As System.Windows.Forms.GroupBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtTokenInitGesamt As System.Windows.Forms.TextBox
    Friend WithEvents txtTokenRückGesamt As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lsvToken As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader15 As System.Windows.Forms.ColumnHeader
    Friend WithEvents fraGeldwerte As System.Windows.Forms.GroupBox
    Friend WithEvents txtBanknotenwertGesamt As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtTubenwertGesamt As System.Windows.Forms.TextBox
    Friend WithEvents txtMünzwertGesamt As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents fraBanknoten As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtNotenInitGesamt As System.Windows.Forms.TextBox
    Friend WithEvents txtNotenRückGesamt As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lsvBanknoten As System.Windows.Forms.ListView
    Friend WithEvents AnnahmeBanknote As System.Windows.Forms.ColumnHeader
    Friend WithEvents RückstellungBanknote As System.Windows.Forms.ColumnHeader
    Friend WithEvents InitialisierungBanknote As System.Windows.Forms.ColumnHeader
    Friend WithEvents fraMünzen As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtMünzenInitGesamt As System.Windows.Forms.TextBox
    Friend WithEvents txtMünzenRückGesamt As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lsvMünzen As System.Windows.Forms.ListView
    Friend WithEvents AnnahmeMünzen As System.Windows.Forms.ColumnHeader
    Friend WithEvents RückstellungMünzen As System.Windows.Forms.ColumnHeader
    Friend WithEvents InitialisierungMünzen As System.Windows.Forms.ColumnHeader
    Friend WithEvents Anwahl As System.Windows.Forms.TabPage
    Friend WithEvents fraAnwahl As System.Windows.Forms.GroupBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtLeeranwahlenRück As System.Windows.Forms.TextBox
    Friend WithEvents txtGesamtfreiverkäufeInit As System.Windows.Forms.TextBox
    Friend WithEvents txtGesamtfreiverkäufeRück As System.Windows.Forms.TextBox
    Friend WithEvents txtGesamttestverkäufeRück As System.Windows.Forms.TextBox
    Friend WithEvents txtGesamtverkäufeRück As System.Windows.Forms.TextBox
    Friend WithEvents txtGesamttestverkäufeInit As System.Windows.Forms.TextBox
    Friend WithEvents txtGesamtverkäufeInit As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lsvAnwahl As System.Windows.Forms.ListView
    Friend WithEvents Preiswahl As System.Windows.Forms.ColumnHeader
    Friend WithEvents Bezeichnung As System.Windows.Forms.ColumnHeader
    Friend WithEvents PreisA As System.Windows.Forms.ColumnHeader
    Friend WithEvents PreisB As System.Windows.Forms.ColumnHeader
    Friend WithEvents PreisC As System.Windows.Forms.ColumnHeader
    Friend WithEvents VerkäufeRück As System.Windows.Forms.ColumnHeader
    Friend WithEvents Gesamtverkäufe As System.Windows.Forms.ColumnHeader
    Friend WithEvents TestverkäufeRück As System.Windows.Forms.ColumnHeader
    Friend WithEvents Gesamttestverkäufe As System.Windows.Forms.ColumnHeader
    Friend WithEvents FreiverkäufeRück As System.Windows.Forms.ColumnHeader
    Friend WithEvents Gesamtfreiverkäufe As System.Windows.Forms.ColumnHeader
    Friend WithEvents Leeranwahlen As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tuben As System.Windows.Forms.TabPage
    Friend WithEvents fraTuben As System.Windows.Forms.GroupBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtTubeninhalt As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lsvTuben As System.Windows.Forms.ListView
    Friend WithEvents Wert As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tubeninhalt As System.Windows.Forms.ColumnHeader
    Friend WithEvents fraAllgVerk As System.Windows.Forms.GroupBox
    Friend WithEvents lsvAllgVerk As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents fraAllgKomp As System.Windows.Forms.GroupBox
    Friend WithEvents lsvAllgKomp As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents fraAutomatendaten As System.Windows.Forms.GroupBox
    Friend WithEvents StatAutomatennummer As StatistikAnzeige
    Friend WithEvents StatVariante As StatistikAnzeige
    Friend WithEvents StatAutomatentyp As StatistikAnzeige
    Friend WithEvents StatDatum As StatistikAnzeige
    Friend WithEvents StatNachkomma As StatistikAnzeige
    Friend WithEvents StatWährung As StatistikAnzeige
    Friend WithEvents StatLändercode As StatistikAnzeige
    Friend WithEvents StatEvadts As StatistikAnzeige
    Friend WithEvents StatUhrzeit As StatistikAnzeige
    Friend WithEvents statBetriebsstunden As StatistikAnzeige
    Friend WithEvents StatSpannung As StatistikAnzeige
    Friend WithEvents StatService As StatistikAnzeige
    Friend WithEvents StatFilter As StatistikAnzeige
    ''' <summary>
    ''' With the default AutoCheck, checking one of these RadioButtons unchecks the others that
    ''' share its parent container.
    ''' </summary>
    Friend WithEvents optMischzahlung As System.Windows.Forms.RadioButton
    Friend WithEvents optToken As System.Windows.Forms.RadioButton
    Friend WithEvents optCashless2 As System.Windows.Forms.RadioButton
    Friend WithEvents optCashless1 As System.Windows.Forms.RadioButton
    Friend WithEvents optBar As System.Windows.Forms.RadioButton
    Friend WithEvents optAlleVerkäufe As System.Windows.Forms.RadioButton

    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    ''' <summary>
    ''' PrintDocument1 raises its PrintPage event once per page and raises it again for as long as
    ''' the handler sets HasMorePages to True. PrintDialog1 and PrintPreviewDialog1 act on whichever
    ''' PrintDocument is assigned to their Document property.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tpStatistik As System.Windows.Forms.TabPage
    Friend WithEvents tpJournal As System.Windows.Forms.TabPage
    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents Verkäufe As System.Windows.Forms.TabPage
    Friend WithEvents fraVerkäufe As System.Windows.Forms.GroupBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtGesamtverkaufswertBar As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lsvBarverkäufe As System.Windows.Forms.ListView
    Friend WithEvents AnzahlBar As System.Windows.Forms.ColumnHeader
    Friend WithEvents AnwahlVerkauf As System.Windows.Forms.ColumnHeader
    Friend WithEvents DatumBar As System.Windows.Forms.ColumnHeader
    Friend WithEvents UhrzeitBar As System.Windows.Forms.ColumnHeader
    Friend WithEvents VerkaufswertBar As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fehler_ As System.Windows.Forms.TabPage
    Friend WithEvents fraFehler As System.Windows.Forms.GroupBox
    Friend WithEvents lsvFehler As System.Windows.Forms.ListView
    Friend WithEvents Fehleranzahl As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fehlerdatum As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fehleruhrzeit As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fehlercode As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fehlertext As System.Windows.Forms.ColumnHeader
    Friend WithEvents Fehlereinzelanzahl As System.Windows.Forms.ColumnHeader
    Friend WithEvents Betrieb As System.Windows.Forms.ColumnHeader
    Friend WithEvents Status As System.Windows.Forms.ColumnHeader
    Friend WithEvents Öffnungen As System.Windows.Forms.TabPage
    Friend WithEvents fraTüröffnungen As System.Windows.Forms.GroupBox
    Friend WithEvents lsvTüröffnungen As System.Windows.Forms.ListView
    Friend WithEvents Öffnungsanzahl As System.Windows.Forms.ColumnHeader
    Friend WithEvents Öffnungsdatum As System.Windows.Forms.ColumnHeader
    Friend WithEvents Öffnungsuhrzeit As System.Windows.Forms.ColumnHeader
    Friend WithEvents Kartennummer As System.Windows.Forms.ColumnHeader
    Friend WithEvents JournalKomplett As System.Windows.Forms.TabPage
    Friend WithEvents fraJournal As System.Windows.Forms.GroupBox
    Friend WithEvents lsvJournal As System.Windows.Forms.ListView
    Friend WithEvents Journaldate As System.Windows.Forms.ColumnHeader
    Friend WithEvents Jorunaltime As System.Windows.Forms.ColumnHeader
    Friend WithEvents Journalcode As System.Windows.Forms.ColumnHeader
    Friend WithEvents Journaltext As System.Windows.Forms.ColumnHeader
    Friend WithEvents DTS As System.Windows.Forms.ColumnHeader
    Friend WithEvents Journalnummer As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' Each C1XLBook is a separate ComponentOne Excel workbook with its own sheets in memory, so
    ''' data written to one does not appear in the other.
    ''' </summary>
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents C1XLBook2 As C1.C1Excel.C1XLBook
    Friend WithEvents fraReinigungen As System.Windows.Forms.GroupBox
    Friend WithEvents lsvReinigungen As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader

End Class
