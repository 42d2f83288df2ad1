Option Strict Off
Option Explicit On

Imports BasisModul
Imports BasisModul.DPR_Config
Imports C1.C1Excel
Imports NordaTra
Imports ModulLantario.ModulLantario_Dosierungsdaten
Imports GarreZo.GarreZo_Motordaten
Imports GarreZo.GarreZo_Processing
Imports GarreZo.GarreZo_Memory
Imports GarreZo.GarreZo_Others
Imports GarreZo.GarreZo_ProgramCodes
Imports GarreZo.Codes

Partial Public Class DosierungHeiss
    Inherits UserControl

#Region "Variablendeklararion"

    Private obj As Cis500

    Private m_IData As CIData

    ' Diagrammachsenwerte

    ' Anzahl Datenpunkte in einer Prozentskala

    Private Const DZ_Norm As Double = 0.9
    Private Const LZ_Norm As Integer = 9
    ''' <summary>
    ''' This is a Single, unlike the Integer LZ_Norm. 14.4 is 1.6 times LZ_Norm (9 × 1.6). Single
    ''' cannot hold 14.4 exactly, so results computed with it carry a small rounding error.
    ''' </summary>
    Private Const LZ_Norm_Milch As Single = 14.4
    Private Const Achsenwert_Norm As Integer = 256

    Private Const MT_BRUEH As Integer = 56

    Private Const WV_KAFFEE1 As Integer = 20

    Private Const MTP_KAFFEE1 As Integer = 9
    Private Const MTP_KAFFEE2 As Integer = 10
    Private Const MTP_KAKAO As Integer = 11
    Private Const MTP_UNI As Integer = 13
    Private Const MTP_TOPPING As Integer = 14
    Private Const MTP_ZUCKER As Integer = 15
    Private Const MTP_WEISSER As Integer = 16
    Private Const MTP_TROCKENZUCKER As Integer = 999

    Private Const WV_DUMMY As Integer = 17
    Private Const WV_KAKAO As Integer = 22
    Private Const WV_TOPPING As Integer = 25
    Private Const WV_HWASSER As Integer = 28
    Private Const WV_WEISSER As Integer = 27
    Private Const WV_MILCH As Integer = 29
    Private Const WV_KOMP As Integer = 30
    Private Const WV_DAMPF As Integer = 36

    ''' <summary>
    ''' Has the same value 56 as MT_BRUEH. The two names are interchangeable only while both
    ''' constants stay equal.
    ''' </summary>
    Private Const MTP_Brüher1 As Integer = 56

    Private Const WV_KALTVENTIL As Integer = 31
    Private Const WV_KALT2 As Integer = 47

    Private Const BZ_VORBRUEH As Integer = 60
    Private Const BZ_ANPRESS As Integer = 90
    Private Const BZ_NACHPRESS As Integer = 91
    Private Const BZ_TROCKENZUCKER As Integer = 115

    ' Definition Produkttyp
    Private Const PT_BREW As Integer = &H0
    Private Const PT_INSTANT As Integer = &H1
    Private Const PT_COLD As Integer = &H2
    ''' <summary>
    ''' &amp;H10 and &amp;H20 share no bit with each other or with the product types 0 to 2.
    ''' </summary>
    Private Const PT_BREWV As Integer = &H10
    Private Const PT_BREWN As Integer = &H20

    ' Definition der Motorarten
    Private Const md_BRUHER As Integer = &H0
    ''' <summary>
    ''' The motor kinds are consecutive values from 0 to 5, not bits. md_MIXER Or md_VENTIL gives 3,
    ''' which is md_KALTVENTIL, so these values must not be combined like flags.
    ''' </summary>
    Private Const md_MIXER As Integer = &H1
    Private Const md_VENTIL As Integer = &H2
    Private Const md_KALTVENTIL As Integer = &H3
    Private Const md_MOTOR As Integer = &H4
    Private Const md_DUMMY As Integer = &H5

    ' Allgemein, Zuwahlen

    Private Const ZUWAHLMOTOR1 As Integer = 3
    Private Const ZUWAHLMOTOR2 As Integer = 6

    'Nummer der Motoren für Wasser 2, 3 und 4
    Private Const WASSER2INDEX As Integer = 9
    ''' <summary>
    ''' The water motor numbers step by three from 9 (9, 12, 15), the same spacing as ZUWAHLMOTOR1
    ''' and ZUWAHLMOTOR2 (3, 6).
    ''' </summary>
    Private Const WASSER3INDEX As Integer = 12
    Private Const WASSER4INDEX As Integer = 15

    ' Flags für den Heissgetränkeproduction Processor
    Private Const HGF_MOKKA As Integer = &H1                ' Produkt darf mit Mokkakaffee gebrüht sein
    Private Const HGF_ZUSTONLY As Integer = &H2             ' Zuwahl mit Mengen und Zeiten als ON TOP, sonst auf Standardwert
    Private Const HGF_MISTONLY As Integer = &H4
    Private Const HGF_KLEINGROSS As Integer = &H8           ' Auffangtasse wird kleingefahren
    Private Const HGF_NOZUCKER As Integer = &H10            ' Produktion darf nicht mit Zucker gemischt werden.
    Private Const HGF_ADDFRISCH_2 As Integer = &H20
    Private Const HGF_ADDVANI As Integer = &H40
    Private Const HGF_ADDFRISCH As Integer = &H80
    Private Const HGF_ADDZUCK As Integer = &H100
    Private Const HGF_ADDMILCH As Integer = &H200
    Private Const HGF_STAERKER As Integer = &H400            ' doppelte Brüher-Mehrmengenrate
    Private Const HGF_STICK As Integer = &H800               ' Stick, keine Bechertypensteuerung
    Private Const HGF_PORTIONEN As Integer = &H1000          ' nur zwei Becher, kein Öffnen Becherwender, 2 Becher-Push-Seq
    Private Const HGF_SCHWAECHER As Integer = &H2000        ' doppelte Minderdosierrate bei dosierten Zuwahlen
    Private Const HGF_START As Integer = &H4000
    Private Const HGF_KEINBECH As Integer = &H8000
    ''' <summary>
    ''' &amp;H80 Or &amp;H20 = &amp;HA0. The test (x And HGF_ADDFRISCHMILCH) &lt;&gt; 0 is true when
    ''' either bit is set. Requiring both bits needs (x And HGF_ADDFRISCHMILCH) =
    ''' HGF_ADDFRISCHMILCH.
    ''' </summary>
    Private Const HGF_ADDFRISCHMILCH As Integer = HGF_ADDFRISCH Or HGF_ADDFRISCH_2
    ''' <summary>
    ''' &amp;H400 Or &amp;H2000 = &amp;H2400. It tests either-or in the same way as
    ''' HGF_ADDFRISCHMILCH.
    ''' </summary>
    Private Const HGF_ST_SCH As Integer = HGF_STAERKER Or HGF_SCHWAECHER
    ''' <summary>
    ''' Plain literal that equals HGF_ZUSTONLY Or HGF_MISTONLY (2 Or 4 = 6). It does not follow the
    ''' two flags on its own, so if either bit is renumbered this value has to change with it.
    ''' </summary>
    Private Const HGF_ZUWSTONLY As Integer = 6
    ''' <summary>
    ''' Combined mask with the value &amp;H8F1E, made of the bits 2, 4, 8, &amp;H10, &amp;H100,
    ''' &amp;H200, &amp;H400, &amp;H800 and &amp;H8000. MOKKA, both ADDFRISCH bits, ADDVANI,
    ''' PORTIONEN, SCHWAECHER and START are outside it, so a test against this mask never sees them.
    ''' A new flag that should count here has to be Or-ed into this list.
    ''' </summary>
    Private Const HGF_ZUSAETZE As Integer = (HGF_ZUSTONLY Or HGF_MISTONLY _
                                    Or HGF_KLEINGROSS Or HGF_NOZUCKER _
                                    Or HGF_ADDZUCK Or HGF_ADDMILCH Or HGF_STAERKER Or HGF_STICK _
                                    Or HGF_KEINBECH)

    Private Const FLAG_NONE As Integer = &H0
    ''' <summary>
    ''' These are single bits and combine freely. FLAG_NONE has no bit, so (x And FLAG_NONE) is
    ''' always 0, and "no flag set" can only be tested with x = FLAG_NONE.
    ''' </summary>
    Private Const FLAG_EXTRA As Integer = &H1
    Private Const FLAG_MOKKA As Integer = &H2
    Private Const FLAG_DOPPELPRESSEN As Integer = &H4
    Private Const FLAG_REINIGUNGSSPRITZER As Integer = &H8

    Private printFont As Font
    Private ÜberschriftFont As Font
    Private ProductFont As Font
    Private Boldüberschriftfont As Font
    Private HeaderFont As Font
    Private ZwischenüberschriftFont As Font
    Private ZwischenüberschriftFont1 As Font

    ' Konstante für den Kaltwasserlaufzeit-Normwert
    Private Const KALTWASSER_NORM As Integer = 150

#Region "ProduktkonfigurationG"

    Private intMotorgruppe As Integer = -1      'globale variable für Motorgruppe des combos für die cbxChannel.text
    Private Kopier_Motorgruppe As Integer          'globale Variable für das Kopieren von Motorgruppenwerten: Von influssiert die PAnel namens Dosierung_Change und Lauf- und WartezeitChange
    ''' <summary>
    ''' This array and the other arrays declared without a size are Nothing until they are sized
    ''' with ReDim. Indexing one before that throws a NullReferenceException.
    ''' </summary>
    Private Motornummer() As DataObj                    ' Motornummer
    Private Wartezeit() As DataObj                      ' Wartezeit vor Motorstart
    ''' <summary>
    ''' Together with Wartezeit this forms the value High × 256 + Wartezeit. For example, high 1 and
    ''' low 44 give 300. LaufzeitHigh pairs with Laufzeit in the same way.
    ''' </summary>
    Private WartezeitHigh() As DataObj                      ' High byte Wartezeit vor Motorstart (Masterdosierung ESI)
    Private Laufzeit() As DataObj                       ' Laufzeit
    Private LaufzeitHigh() As DataObj                   ' High byte Laufzeit (Masterdosierung EsI)
    Private Bezeichnung() As DataObj                    ' Bezeichnung der Motorgruppe
    Private Drehzahl() As DataObj                       ' Drehzahlgrenze (für Mixer)
    Private Mengenwert() As DataObj                     ' Produkt oder Wassermenge
    Private ExtraMenge1() As DataObj                       ' Tabelle für 1. Mengenextramultiplikator
    Private ExtraMenge2() As DataObj                       ' Tabelle für 2. Mengenextramultiplikator
    Private Zuwahl() As DataObj                         ' Motorgruppen für Zuwahl
    Private ExtraZeit1 As DataObj                       ' 1. Extra-Laufzeit
    Private ExtraZeit2 As DataObj                       ' 2. Extra-Laufzeit
    Private ExtraZeit3 As DataObj                       ' 3. Extra-Laufzeit
    Private ExtraZeit4 As DataObj                       ' 4. Extra-Laufzeit
    Private ExtraZeit5 As DataObj                       ' 5. Extra-Laufzeit
    Private ExtraZeit6 As DataObj                       ' 6. Extra-Laufzeit
    Private Extra2Zeit1 As DataObj                       ' 1. Extra-Laufzeit Double Press
    Private Extra2Zeit2 As DataObj                       ' 2. Extra-Laufzeit Double Press
    Private Extra2Zeit3 As DataObj                       ' 3. Extra-Laufzeit Double Press
    Private Extra2Zeit4 As DataObj                       ' 4. Extra-Laufzeit Double Press
    Private Extra2Zeit5 As DataObj                       ' 5. Extra-Laufzeit Double Press
    Private Extra2Zeit6 As DataObj                       ' 6. Extra-Laufzeit Double Press
    Private ExtraZeit1Erlaubt As DataObj                ' Extra-Laufzeit Erlaubnis
    Private ExtraZeit2Erlaubt As DataObj                ' Extra-Laufzeit Erlaubnis
    Private ExtraZeit3Erlaubt As DataObj                ' Extra-Laufzeit Erlaubnis
    Private ExtraZeit4Erlaubt As DataObj                ' Extra-Laufzeit Erlaubnis
    Private ExtraZeit5Erlaubt As DataObj                ' Extra-Laufzeit Erlaubnis
    Private ExtraZeit6Erlaubt As DataObj                ' Extra-Laufzeit Erlaubnis
    Private SeqIndex() As DataObj                       ' Zuordnung zwischen Menge und Laufzeit
    Private Gesamtwassermenge As DataObj                ' Gesamtwassermenge für den Vagas
    Private Zuwahlerlaubnis As DataObj                  ' Zuwahlerlaubnis
    Private ZuwahlerlaubnisLow As DataObj
    Private Kannenverkäufe As DataObj                  ' Mokka
    Private Schwenkarmwartezeit As DataObj             ' Wartezeit Schwenkarm
    Private Wasserreduzierwert As DataObj
    Private ProduktTyp As DataObj                       ' Produkttyp (braun/Instant/kalt)
    Private Spezialflag As DataObj                      ' Spezialbehandlung des Produkts
    Private WasserwertMokka1 As DataObj                  ' 1. Wasserwert für Mokka
    Private WasserwertMokka2 As DataObj                  ' 2. Wasserwert für Mokka
    Private WasserwertMokka3 As DataObj                  ' 3. Wasserwert für Mokka
    Private Druckwert1 As DataObj                       ' 1. Druckpunkt für Brüher
    Private Druckwert2 As DataObj                       ' 2. Druckpunkt für Brüher
    Private Druckwert3 As DataObj                       ' 3. Druckpunkt für Brüher
    Private Vordosierwassermenge As DataObj             ' Vordosierwassermenge Produkt
    Private Vordosierlaufzeit As DataObj                ' Vordosierlaufzeit Produkt
    Private HeissNorm As DataObj                        ' Heißst. : Norm laufzeit für Unterbrechnung, YACHS: länge der y-achse als Normwert
    Private HeissYAchse As DataObj
    Private KaltNorm As DataObj
    Private KaltYAchse As DataObj
    Private GlobPumpendrehzahl As DataObj
    Private Variante As DataObj
    Private SondereinstellungenG As DataObj
    Private Zusatz As DataObj
    Private LZWasserStill As DataObj
    Private LZWasserCarbon As DataObj

#End Region

#Region "Produktkonfiguration_Mühle"

    Private KalLZOld_Mühle As DataObj                   ' Laufzeit für Kaltkalibrierung [ms]
    ''' <summary>
    ''' In 0.1 g units, a stored value of 125 stands for 12.5 g.
    ''' </summary>
    Private KalMengeOld_Mühle As DataObj                ' Menge für Kaltkalibrierung [0.1g]
    ''' <summary>
    ''' In 0.1 Hz units, a stored value of 500 stands for 50.0 Hz. The same unit applies to the two
    ''' pump fields below.
    ''' </summary>
    Private KalDZ_PumpeWarm As DataObj                  ' Drehzahl für Kaltkalibrierung der warmen Pumpe [0.1Hz]
    Private KalDZ_PumpeKalt As DataObj                  ' Drehzahl für Kaltkalibrierung der kalten Pumpe [0.1Hz]
    Private KalDZ_PumpeReserve As DataObj               ' Drehzahl für Kaltkalibrierung der kalten Pumpe [0.1Hz]

#End Region

#Region "Display"

    Private Display_Motornummer() As Integer            ' Motornummer
    Private Display_Drehzahl() As Integer               ' Drehzahl
    Private Display_Mengenwert() As Integer             ' Produkt oder Wassermenge
    Private Display_ExtraMenge1() As Integer               ' Tabelle für 1. Mengenextramultiplikator
    Private Display_ExtraMenge2() As Integer               ' Tabelle für 2. Mengenextramultiplikator
    Private Display_Zuwahl() As Integer                 ' Motorgruppen für Zuwahl
    ''' <summary>
    ''' Double values. Under Option Strict Off, assigning one of them to an Integer converts it
    ''' without an error and uses banker's rounding, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private Display_Laufzeit() As Double                ' Motorgruppenlaufzeit
    Private Display_Wartezeit() As Double               ' Motorgruppenwartezeit
    Private Display_Bezeichnung() As Integer            ' Bezeichnung der Motorgruppe
    Private Display_Extrazeit() As Integer              ' Extra-Laufzeit
    Private Display_Extra2Zeit() As Integer             ' Extra-Laufzeit Double Press
    Private Display_Extrazeiterlaubt() As Integer        ' Extralaufzeit Erlaubnis
    Private Display_SeqIndex() As Integer               ' SeqIndex
    Private Display_Zuwahlerlaubnis As Integer          ' Zuwahlerlaubnis
    Private Display_ZuwahlerlaubnisLow As Integer
    Private Display_Kannenverkäufe As Integer          ' Mokka
    Private Display_Schwenkarmwartezeit As Integer
    Private Display_ProduktTyp As Integer               ' Produkttyp (braun/Instant/kalt)
    Private Display_Spezialflag As Integer              ' Spezialbehandlung für das Produkt
    Private Display_Wasserwertmokka1 As Integer          ' Wasserwert für Mokka
    Private Display_Wasserwertmokka2 As Integer          ' Wasserwert für Mokka
    Private Display_Wasserwertmokka3 As Integer          ' Wasserwert für Mokka
    Private Display_Vordosierwassermenge As Double       ' Vordosierwasser
    Private Display_Vordosierlaufzeit As Integer        ' Vordosierlaufzeit
    Private Display_Wasserreduzierwert As Integer
    Private Display_Motornamen() As String                ' Namen der Motoren
    Private Display_Kalibrierfaktor() As Double          ' Faktor zur Laufzeitkalibrierierung
    Private Display_Kalibriermenge() As Integer         ' Kalibrierungsmenge
    Private Display_ZweipunktKalib() As Boolean         ' Kalibrierungsart
    Private Display_ExtraProduktmenge() As Integer         '1.ertra Produktmenge zur Ansteuerung von *.parEsI256.63(x) für DT150
    Private Display_ExtraProduktmenge2() As Integer         '2.Extra Produktmenge zur Ansteuerung von *.parEsI256.63(x) für DT150
    Private Display_Zusatz As Integer
    Private Display_Gesamtwassermenge As Integer

#Region "Display_Mühle"

#End Region

#End Region

#Region "ProduktkonfigurationHgP"

    Private MitTrockenzucker As Boolean
    Private MitKaltwasser As Boolean
    Private MitCarbonKaltwasser As Boolean

    ''' <summary>
    ''' Two-dimensional array, Nothing until ReDim. ReDim Preserve can only change the last
    ''' dimension, so the first size has to be right when the array is first sized.
    ''' </summary>
    Private ErsatzmotorNames(,) As String
    Private TZ_Motor As Integer                         '  Gibt an, welcher Motor wegen Trockenzucker herausgenommen werden muss

#End Region

#Region "Programmdefinitionen"

    Private PrintProductNumber As Integer
    Private PrintPageNumber As Integer
    Private Datum As String

    Private Hold_TestStatus As TS_Def                   ' Temporäre Anzeigewerte
    Private Hold_TSFlag_WZLZ As Boolean
    Private Hold_TSFlag_WZ As Boolean
    Private Hold_TSFlag_ZuwahlWZLZ As Boolean
    Private Hold_TSFlag_BrewZuwahlMax As Boolean
    Private Hold_TSFlag_Preinfusion As Boolean
    Private Hold_TSFlag_Warning As Boolean

#End Region

#Region "Kalibrierung"

    Private KalibrierFaktor_PumpeWarm As Double
    Private KalibrierFaktor_PumpeKalt As Double

#End Region

    Private MotorNames() As NordaTra.Diagramm.MotorNameDef                ' Steuerdatei Motornamen

    Private MaxMotorBaseNum As Integer
    Private MaxMotorGroupBaseNum As Integer

    Private MG_DummyID As Integer
    Private MGB_ZuckerID As Integer
    Private MGB_WeisserID As Integer
    Private MGB_ToppingID As Integer
    Private MGB_TrockenzuckerID As Integer
    Private MGB_DummyID As Integer
    Private MGB_BrewerID As Integer
    Private MGB_UNIID As Integer
    Private MGB_MilchID As Integer

    Private strZuwahl As String
    Private strVariante As String

    Private b_Abfrage As Boolean


    Friend WithEvents fraSchwenkarmwartezeit As GroupBox
    Friend WithEvents conProdukttyp As ContextMenuStrip
    Friend WithEvents tsmBrüh As ToolStripMenuItem
    Friend WithEvents tsmInstant As ToolStripMenuItem
    Friend WithEvents tsmKalt As ToolStripMenuItem
    Friend WithEvents fraZuwahl As GroupBox
    Friend WithEvents fraWasser As GroupBox
    Friend WithEvents optAnpassung As RadioButton
    Friend WithEvents optOnTop As RadioButton
    Friend WithEvents chkZuwahl As CheckBox
    Friend WithEvents clbZuwahlen As CheckedListBox
    Friend WithEvents chkKopplung As CheckBox
    Friend WithEvents chkZuwahlerlaubnis As CheckBox
    Friend WithEvents DrehzahlExtra2 As Drehzahl
    Friend WithEvents DrehzahlExtra1 As Drehzahl
    Friend WithEvents DrehzahlMixer As Drehzahl
    Friend WithEvents DrehzahlVentil As Drehzahl
    Friend WithEvents DrehzahlProdukt As Drehzahl
    Friend WithEvents DrehzahlMokka As Drehzahl
    Friend WithEvents Wasserlaufzeit1 As Wasserlaufzeit
    Private components As System.ComponentModel.IContainer
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents C1XLBook2 As C1.C1Excel.C1XLBook
    Friend WithEvents PrintDocument3 As System.Drawing.Printing.PrintDocument
    Friend WithEvents conKopieren As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuKopieren As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEinfügen As System.Windows.Forms.MenuItem
#End Region

End Class
