' Declares the state of a Windows Forms user control: fonts, a BasisModul.CIData reference,
' BasisModul.DataObj fields for each machine setting, and cached strings, a date, a flag and an
' integer that sit beside those objects. The Friend WithEvents fields hold the controls that edit
' these settings, including lighting on and off times, token values, acceptance and return limits,
' coin blocking lists and coin sorting. Because they are declared WithEvents, handler methods can
' bind to their events with Handles clauses.
Imports System.Drawing.Printing
Partial Public Class Allgemein
    Inherits System.Windows.Forms.UserControl

#Region "   Variablen"

    ''' <summary>
    ''' The four fonts are kept separately so that body text, titles, subtitles and headers can each
    ''' have their own style, and System.Drawing.Printing is imported at the top.
    ''' </summary>
    Private printFont As System.Drawing.Font
    Private ÜberschriftFont As System.Drawing.Font
    Private ZwischenüberschriftFont As System.Drawing.Font
    Private HeaderFont As System.Drawing.Font

    ''' <summary>
    ''' Holds the BasisModul.CIData instance, kept apart from the per-setting DataObj fields below.
    ''' </summary>
    Private m_IData As BasisModul.CIData
    Private obj As Object
    Private Auditstunden As BasisModul.DataObj
    Private Auditminuten As BasisModul.DataObj
    ''' <summary>
    ''' In Visual Basic, names listed before an As clause take its type, so all four of these fields
    ''' are BasisModul.DataObj, and the same holds for the following declaration lines.
    ''' </summary>
    Private Beleuchtung As BasisModul.DataObj, BeleuchtungVonTag, BeleuchtungVonStd, BeleuchtungVonMin As BasisModul.DataObj
    Private BeleuchtungBisTag, BeleuchtungBisStd, BeleuchtungBisMin As BasisModul.DataObj
    Private Vend, Kommunikation, Vorwahlzeit, Autokonfig As BasisModul.DataObj
    Private MaxAnnahme, MaxRückgabe As BasisModul.DataObj
    Private Tubenleermeldung As BasisModul.DataObj
    Private Token1, Token2, Token3 As BasisModul.DataObj
    Private Steuerungsdatum As BasisModul.DataObj, Steuerungsuhrzeit As BasisModul.DataObj
    ''' <summary>
    ''' Nachkommastellen and Ländercode share the first As clause, so both are DataObj, just like
    ''' Währung.
    ''' </summary>
    Private Nachkommastellen, Ländercode As BasisModul.DataObj, Währung As BasisModul.DataObj
    Private Muenzsortierer As BasisModul.DataObj
    ''' <summary>
    ''' All four names share the final As String, so each is a String that sits beside the DataObj
    ''' of the same name.
    ''' </summary>
    Private strBeleuchtungVonTag, strBeleuchtungBisTag, strSteuerungsdatum, strSteuerungsuhrzeit As String
    ''' <summary>
    ''' Holds a single Date value next to the separate strSteuerungsdatum and strSteuerungsuhrzeit
    ''' strings.
    ''' </summary>
    Private dateSteuerungsdatumkpl As Date
    ''' <summary>
    ''' A Boolean field that starts as False until code assigns it.
    ''' </summary>
    Private boolStart As Boolean
    ''' <summary>
    ''' An Integer that sits beside the Nachkommastellen DataObj.
    ''' </summary>
    Private intNachkommastellen As Integer

#End Region

    ''' <summary>
    ''' A workbook object from the C1Excel library, declared WithEvents like the controls.
    ''' </summary>
    Friend WithEvents C1XLBook1 As C1.C1Excel.C1XLBook
    Friend WithEvents numMaxAnnahme As System.Windows.Forms.NumericUpDown
    Friend WithEvents numMaxRückgabe As System.Windows.Forms.NumericUpDown
    Friend WithEvents numToken3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numToken2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents numToken1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboKreditsystem As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' This tab control holds two pages, tabSperren with two checked lists and tabSortierer with
    ''' the sorting panels.
    ''' </summary>
    Friend WithEvents tabMünzen As System.Windows.Forms.TabControl
    Friend WithEvents tabSperren As System.Windows.Forms.TabPage
    Friend WithEvents fraOhneWechselgeld As System.Windows.Forms.GroupBox
    Friend WithEvents clbOhneWechsel As System.Windows.Forms.CheckedListBox
    Friend WithEvents fraBeiWechselgeld As System.Windows.Forms.GroupBox
    Friend WithEvents clbMitWechsel As System.Windows.Forms.CheckedListBox
    Friend WithEvents tabSortierer As System.Windows.Forms.TabPage
    Friend WithEvents pnlMünzsortierung As System.Windows.Forms.Panel
    Friend WithEvents cboMünzsortierung As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlSortiereinstellung As System.Windows.Forms.Panel
    ''' <summary>
    ''' Sortiergrid is a control type of this project, declared WithEvents like the standard
    ''' controls.
    ''' </summary>
    Friend WithEvents Sortiergrid1 As Sortiergrid

    ''' <summary>
    ''' A String cached beside the Währung DataObj.
    ''' </summary>
    Private strWährung As String

#Region "   Designer Code"

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents fraKonfig As System.Windows.Forms.GroupBox
    Friend WithEvents cboTubenleermeldung As System.Windows.Forms.ComboBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents chkAutoKonfig As System.Windows.Forms.CheckBox
    Friend WithEvents fraAudit As System.Windows.Forms.GroupBox
    Friend WithEvents fraVerkaufseinstellungen As System.Windows.Forms.GroupBox
    Friend WithEvents fraKauf As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons that share one parent container act as a single group, so checking one clears
    ''' the others in that container.
    ''' </summary>
    Friend WithEvents optRückgabe As System.Windows.Forms.RadioButton
    Friend WithEvents optKaufzwang As System.Windows.Forms.RadioButton
    Friend WithEvents fraVend As System.Windows.Forms.GroupBox
    Friend WithEvents optMulti As System.Windows.Forms.RadioButton
    Friend WithEvents optSingle As System.Windows.Forms.RadioButton
    Friend WithEvents fraKreditsystem As System.Windows.Forms.GroupBox
    Friend WithEvents fraToken As System.Windows.Forms.GroupBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents cboVorwahlzeit As System.Windows.Forms.ComboBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents fraBeleuchtung As System.Windows.Forms.GroupBox
    Friend WithEvents fraBeleuchtungBis As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each lighting group pairs an hour NumericUpDown and a minute NumericUpDown with one radio
    ''' button per weekday.
    ''' </summary>
    Friend WithEvents dupBeleuchtungBisMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupBeleuchtungBisStd As System.Windows.Forms.NumericUpDown
    Friend WithEvents optBisSonntag As System.Windows.Forms.RadioButton
    Friend WithEvents optBisSamstag As System.Windows.Forms.RadioButton
    Friend WithEvents optBisFreitag As System.Windows.Forms.RadioButton
    Friend WithEvents optBisDonnerstag As System.Windows.Forms.RadioButton
    Friend WithEvents optBisMittwoch As System.Windows.Forms.RadioButton
    Friend WithEvents optBisDienstag As System.Windows.Forms.RadioButton
    Friend WithEvents optBisMontag As System.Windows.Forms.RadioButton
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents fraBeleuchtungVon As System.Windows.Forms.GroupBox
    Friend WithEvents dupBeleuchtungVonMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents dupBeleuchtungVonStd As System.Windows.Forms.NumericUpDown
    Friend WithEvents optVonSonntag As System.Windows.Forms.RadioButton
    Friend WithEvents optVonSamstag As System.Windows.Forms.RadioButton
    Friend WithEvents optVonFreitag As System.Windows.Forms.RadioButton
    Friend WithEvents optVonDonnerstag As System.Windows.Forms.RadioButton
    Friend WithEvents optVonMittwoch As System.Windows.Forms.RadioButton
    Friend WithEvents optVonDienstag As System.Windows.Forms.RadioButton

#End Region

End Class
