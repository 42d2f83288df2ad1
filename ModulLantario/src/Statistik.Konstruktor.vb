Imports BasisModul
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Resources


Partial Public Class Statistik
    Inherits BasisModul.BasisDialog

#Region " Vom Windows Form Designer generierter Code "

    ''' <summary>
    ''' Builds the dialog in a fixed order: the start dialog first, then the helper objects, then
    ''' the designer layout.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' The start dialog shows while the form is built; Activated closes it. It runs on this
        ' thread: a second UI thread deadlocks the drawing under Mono.
        NeuerStart = New Start()
        FrameStart()
        ' These four objects exist before InitializeComponent runs, so any handler it fires
        ' already finds them set.
        ToolTipInfo = New ToolTip()
        Zahlungsliste = New List(Of Zahlungen)
        DEB_Text = New GarreZo.Debugcodes()
        Meldungs_Text = New GarreZo.Meldungcodes()
        ' Last: checking optAlleVerkäufe in it already filters the sales list.
        InitializeComponent()
    End Sub

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.    
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Statistik))
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.tpStatistik = New System.Windows.Forms.TabPage()
        Me.fraAllgVerk = New System.Windows.Forms.GroupBox()
        Me.lsvAllgVerk = New System.Windows.Forms.ListView()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.fraAllgKomp = New System.Windows.Forms.GroupBox()
        Me.lsvAllgKomp = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.fraAutomatendaten = New System.Windows.Forms.GroupBox()
        Me.StatService = New ModulLantario.StatistikAnzeige()
        Me.StatFilter = New ModulLantario.StatistikAnzeige()
        Me.StatSpannung = New ModulLantario.StatistikAnzeige()
        Me.statBetriebsstunden = New ModulLantario.StatistikAnzeige()
        Me.StatUhrzeit = New ModulLantario.StatistikAnzeige()
        Me.StatDatum = New ModulLantario.StatistikAnzeige()
        Me.StatNachkomma = New ModulLantario.StatistikAnzeige()
        Me.StatWährung = New ModulLantario.StatistikAnzeige()
        Me.StatLändercode = New ModulLantario.StatistikAnzeige()
        Me.StatEvadts = New ModulLantario.StatistikAnzeige()
        Me.StatVariante = New ModulLantario.StatistikAnzeige()
        Me.StatAutomatentyp = New ModulLantario.StatistikAnzeige()
        Me.StatAutomatennummer = New ModulLantario.StatistikAnzeige()
        Me.tpJournal = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.Verkäufe = New System.Windows.Forms.TabPage()
        Me.optMischzahlung = New System.Windows.Forms.RadioButton()
        Me.optToken = New System.Windows.Forms.RadioButton()
        Me.optCashless2 = New System.Windows.Forms.RadioButton()
        Me.optCashless1 = New System.Windows.Forms.RadioButton()
        Me.optBar = New System.Windows.Forms.RadioButton()
        Me.optAlleVerkäufe = New System.Windows.Forms.RadioButton()
        Me.fraVerkäufe = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtGesamtverkaufswertBar = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lsvBarverkäufe = New System.Windows.Forms.ListView()
        Me.AnzahlBar = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.AnwahlVerkauf = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DatumBar = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.UhrzeitBar = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VerkaufswertBar = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Fehler_ = New System.Windows.Forms.TabPage()
        Me.fraFehler = New System.Windows.Forms.GroupBox()
        Me.lsvFehler = New System.Windows.Forms.ListView()
        Me.Fehleranzahl = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Fehlerdatum = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Fehleruhrzeit = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Fehlercode = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Fehlertext = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Fehlereinzelanzahl = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Betrieb = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Status = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Öffnungen = New System.Windows.Forms.TabPage()
        Me.fraReinigungen = New System.Windows.Forms.GroupBox()
        Me.lsvReinigungen = New System.Windows.Forms.ListView()
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.fraTüröffnungen = New System.Windows.Forms.GroupBox()
        Me.lsvTüröffnungen = New System.Windows.Forms.ListView()
        Me.Öffnungsanzahl = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Öffnungsdatum = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Öffnungsuhrzeit = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Kartennummer = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.JournalKomplett = New System.Windows.Forms.TabPage()
        Me.fraJournal = New System.Windows.Forms.GroupBox()
        Me.lsvJournal = New System.Windows.Forms.ListView()
        Me.Journaldate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Jorunaltime = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Journalnummer = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Journalcode = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Journaltext = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DTS = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.C1XLBook2 = New C1.C1Excel.C1XLBook()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tpStatistik2 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.Annahmen = New System.Windows.Forms.TabPage()
        Me.fraToken = New System.Windows.Forms.GroupBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtTokenInitGesamt = New System.Windows.Forms.TextBox()
        Me.txtTokenRückGesamt = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lsvToken = New System.Windows.Forms.ListView()
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.fraGeldwerte = New System.Windows.Forms.GroupBox()
        Me.txtBanknotenwertGesamt = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtTubenwertGesamt = New System.Windows.Forms.TextBox()
        Me.txtMünzwertGesamt = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.fraBanknoten = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtNotenInitGesamt = New System.Windows.Forms.TextBox()
        Me.txtNotenRückGesamt = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lsvBanknoten = New System.Windows.Forms.ListView()
        Me.AnnahmeBanknote = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RückstellungBanknote = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.InitialisierungBanknote = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.fraMünzen = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtMünzenInitGesamt = New System.Windows.Forms.TextBox()
        Me.txtMünzenRückGesamt = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lsvMünzen = New System.Windows.Forms.ListView()
        Me.AnnahmeMünzen = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RückstellungMünzen = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.InitialisierungMünzen = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Anwahl = New System.Windows.Forms.TabPage()
        Me.fraAnwahl = New System.Windows.Forms.GroupBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtLeeranwahlenRück = New System.Windows.Forms.TextBox()
        Me.txtGesamtfreiverkäufeInit = New System.Windows.Forms.TextBox()
        Me.txtGesamtfreiverkäufeRück = New System.Windows.Forms.TextBox()
        Me.txtGesamttestverkäufeRück = New System.Windows.Forms.TextBox()
        Me.txtGesamtverkäufeRück = New System.Windows.Forms.TextBox()
        Me.txtGesamttestverkäufeInit = New System.Windows.Forms.TextBox()
        Me.txtGesamtverkäufeInit = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lsvAnwahl = New System.Windows.Forms.ListView()
        Me.Preiswahl = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Bezeichnung = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PreisA = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PreisB = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PreisC = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.VerkäufeRück = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Gesamtverkäufe = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TestverkäufeRück = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Gesamttestverkäufe = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FreiverkäufeRück = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Gesamtfreiverkäufe = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Leeranwahlen = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Tuben = New System.Windows.Forms.TabPage()
        Me.fraTuben = New System.Windows.Forms.GroupBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtTubeninhalt = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lsvTuben = New System.Windows.Forms.ListView()
        Me.Wert = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Tubeninhalt = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.tabControl1.SuspendLayout()
        CType(Me.dataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PgMonitor.SuspendLayout()
        CType(Me.TransmittingBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpStatistik.SuspendLayout()
        Me.fraAllgVerk.SuspendLayout()
        Me.fraAllgKomp.SuspendLayout()
        Me.fraAutomatendaten.SuspendLayout()
        Me.tpJournal.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.Verkäufe.SuspendLayout()
        Me.fraVerkäufe.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Fehler_.SuspendLayout()
        Me.fraFehler.SuspendLayout()
        Me.Öffnungen.SuspendLayout()
        Me.fraReinigungen.SuspendLayout()
        Me.fraTüröffnungen.SuspendLayout()
        Me.JournalKomplett.SuspendLayout()
        Me.fraJournal.SuspendLayout()
        Me.tpStatistik2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.Annahmen.SuspendLayout()
        Me.fraToken.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.fraGeldwerte.SuspendLayout()
        Me.fraBanknoten.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.fraMünzen.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Anwahl.SuspendLayout()
        Me.fraAnwahl.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Tuben.SuspendLayout()
        Me.fraTuben.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabControl1
        '
        resources.ApplyResources(Me.tabControl1, "tabControl1")
        Me.tabControl1.Controls.Add(Me.tpStatistik)
        Me.tabControl1.Controls.Add(Me.tpStatistik2)
        Me.tabControl1.Controls.Add(Me.tpJournal)
        Me.tabControl1.Controls.SetChildIndex(Me.tpJournal, 0)
        Me.tabControl1.Controls.SetChildIndex(Me.tpStatistik2, 0)
        Me.tabControl1.Controls.SetChildIndex(Me.tpStatistik, 0)
        Me.tabControl1.Controls.SetChildIndex(Me.PgMonitor, 0)
        '
        'richTextBox1
        '
        resources.ApplyResources(Me.richTextBox1, "richTextBox1")
        '
        'richTextBox2
        '
        resources.ApplyResources(Me.richTextBox2, "richTextBox2")
        '
        'dataGrid1
        '
        resources.ApplyResources(Me.dataGrid1, "dataGrid1")
        Me.dataGrid1.AccessibleRole = System.Windows.Forms.AccessibleRole.Table
        '
        'statusBar1
        '
        resources.ApplyResources(Me.statusBar1, "statusBar1")
        '
        'PgMonitor
        '
        resources.ApplyResources(Me.PgMonitor, "PgMonitor")
        '
        'TransmittingBox
        '
        resources.ApplyResources(Me.TransmittingBox, "TransmittingBox")
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'tpStatistik
        '
        Me.tpStatistik.Controls.Add(Me.fraAllgVerk)
        Me.tpStatistik.Controls.Add(Me.fraAllgKomp)
        Me.tpStatistik.Controls.Add(Me.fraAutomatendaten)
        resources.ApplyResources(Me.tpStatistik, "tpStatistik")
        Me.tpStatistik.Name = "tpStatistik"
        '
        'fraAllgVerk
        '
        Me.fraAllgVerk.Controls.Add(Me.lsvAllgVerk)
        resources.ApplyResources(Me.fraAllgVerk, "fraAllgVerk")
        Me.fraAllgVerk.Name = "fraAllgVerk"
        Me.fraAllgVerk.TabStop = False
        '
        'lsvAllgVerk
        '
        Me.lsvAllgVerk.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        resources.ApplyResources(Me.lsvAllgVerk, "lsvAllgVerk")
        Me.lsvAllgVerk.GridLines = True
        Me.lsvAllgVerk.Name = "lsvAllgVerk"
        Me.lsvAllgVerk.UseCompatibleStateImageBehavior = False
        Me.lsvAllgVerk.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        resources.ApplyResources(Me.ColumnHeader7, "ColumnHeader7")
        '
        'ColumnHeader8
        '
        resources.ApplyResources(Me.ColumnHeader8, "ColumnHeader8")
        '
        'ColumnHeader9
        '
        resources.ApplyResources(Me.ColumnHeader9, "ColumnHeader9")
        '
        'fraAllgKomp
        '
        Me.fraAllgKomp.Controls.Add(Me.lsvAllgKomp)
        resources.ApplyResources(Me.fraAllgKomp, "fraAllgKomp")
        Me.fraAllgKomp.Name = "fraAllgKomp"
        Me.fraAllgKomp.TabStop = False
        '
        'lsvAllgKomp
        '
        Me.lsvAllgKomp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        resources.ApplyResources(Me.lsvAllgKomp, "lsvAllgKomp")
        Me.lsvAllgKomp.GridLines = True
        Me.lsvAllgKomp.Name = "lsvAllgKomp"
        Me.lsvAllgKomp.UseCompatibleStateImageBehavior = False
        Me.lsvAllgKomp.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        resources.ApplyResources(Me.ColumnHeader1, "ColumnHeader1")
        '
        'ColumnHeader2
        '
        resources.ApplyResources(Me.ColumnHeader2, "ColumnHeader2")
        '
        'ColumnHeader3
        '
        resources.ApplyResources(Me.ColumnHeader3, "ColumnHeader3")
        '
        'fraAutomatendaten
        '
        Me.fraAutomatendaten.Controls.Add(Me.StatService)
        Me.fraAutomatendaten.Controls.Add(Me.StatFilter)
        Me.fraAutomatendaten.Controls.Add(Me.StatSpannung)
        Me.fraAutomatendaten.Controls.Add(Me.statBetriebsstunden)
        Me.fraAutomatendaten.Controls.Add(Me.StatUhrzeit)
        Me.fraAutomatendaten.Controls.Add(Me.StatDatum)
        Me.fraAutomatendaten.Controls.Add(Me.StatNachkomma)
        Me.fraAutomatendaten.Controls.Add(Me.StatWährung)
        Me.fraAutomatendaten.Controls.Add(Me.StatLändercode)
        Me.fraAutomatendaten.Controls.Add(Me.StatEvadts)
        Me.fraAutomatendaten.Controls.Add(Me.StatVariante)
        Me.fraAutomatendaten.Controls.Add(Me.StatAutomatentyp)
        Me.fraAutomatendaten.Controls.Add(Me.StatAutomatennummer)
        resources.ApplyResources(Me.fraAutomatendaten, "fraAutomatendaten")
        Me.fraAutomatendaten.Name = "fraAutomatendaten"
        Me.fraAutomatendaten.TabStop = False
        '
        'StatService
        '
        Me.StatService.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatService.BackColorValue = System.Drawing.Color.Black
        Me.StatService.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatService.FontColorValue = System.Drawing.Color.White
        Me.StatService.FontValue = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        resources.ApplyResources(Me.StatService, "StatService")
        Me.StatService.MitEinheit = False
        Me.StatService.Name = "StatService"
        Me.StatService.ReadOnlyValue = True
        Me.StatService.TextAnzeige = "Servicezähler:"
        Me.StatService.TextEinheit = "Einheit"
        Me.StatService.TextWert = Nothing
        Me.StatService.ToolTipText = Nothing
        '
        'StatFilter
        '
        Me.StatFilter.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatFilter.BackColorValue = System.Drawing.Color.Black
        Me.StatFilter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatFilter.FontColorValue = System.Drawing.Color.White
        Me.StatFilter.FontValue = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        resources.ApplyResources(Me.StatFilter, "StatFilter")
        Me.StatFilter.MitEinheit = False
        Me.StatFilter.Name = "StatFilter"
        Me.StatFilter.ReadOnlyValue = True
        Me.StatFilter.TextAnzeige = "Filterzähler:"
        Me.StatFilter.TextEinheit = "Einheit"
        Me.StatFilter.TextWert = Nothing
        Me.StatFilter.ToolTipText = Nothing
        '
        'StatSpannung
        '
        Me.StatSpannung.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatSpannung.BackColorValue = System.Drawing.Color.Black
        Me.StatSpannung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatSpannung.FontColorValue = System.Drawing.Color.White
        Me.StatSpannung.FontValue = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        resources.ApplyResources(Me.StatSpannung, "StatSpannung")
        Me.StatSpannung.MitEinheit = True
        Me.StatSpannung.Name = "StatSpannung"
        Me.StatSpannung.ReadOnlyValue = True
        Me.StatSpannung.TextAnzeige = "Steuerungsspannung:"
        Me.StatSpannung.TextEinheit = "(Volt)"
        Me.StatSpannung.TextWert = Nothing
        Me.StatSpannung.ToolTipText = Nothing
        '
        'statBetriebsstunden
        '
        Me.statBetriebsstunden.BackColor = System.Drawing.SystemColors.ControlLight
        Me.statBetriebsstunden.BackColorValue = System.Drawing.Color.Black
        Me.statBetriebsstunden.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.statBetriebsstunden.FontColorValue = System.Drawing.Color.White
        Me.statBetriebsstunden.FontValue = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        resources.ApplyResources(Me.statBetriebsstunden, "statBetriebsstunden")
        Me.statBetriebsstunden.MitEinheit = True
        Me.statBetriebsstunden.Name = "statBetriebsstunden"
        Me.statBetriebsstunden.ReadOnlyValue = True
        Me.statBetriebsstunden.TextAnzeige = "Betiebsstunden:"
        Me.statBetriebsstunden.TextEinheit = "(Stunden)"
        Me.statBetriebsstunden.TextWert = Nothing
        Me.statBetriebsstunden.ToolTipText = Nothing
        '
        'StatUhrzeit
        '
        Me.StatUhrzeit.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatUhrzeit.BackColorValue = System.Drawing.Color.Black
        Me.StatUhrzeit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatUhrzeit.FontColorValue = System.Drawing.Color.White
        Me.StatUhrzeit.FontValue = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        resources.ApplyResources(Me.StatUhrzeit, "StatUhrzeit")
        Me.StatUhrzeit.MitEinheit = True
        Me.StatUhrzeit.Name = "StatUhrzeit"
        Me.StatUhrzeit.ReadOnlyValue = True
        Me.StatUhrzeit.TextAnzeige = "Erstellungsuhrzeit des Datensatzes:"
        Me.StatUhrzeit.TextEinheit = "(hh:mm.ss)"
        Me.StatUhrzeit.TextWert = Nothing
        Me.StatUhrzeit.ToolTipText = Nothing
        '
        'StatDatum
        '
        Me.StatDatum.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatDatum.BackColorValue = System.Drawing.Color.Black
        Me.StatDatum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatDatum.FontColorValue = System.Drawing.Color.White
        Me.StatDatum.FontValue = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        resources.ApplyResources(Me.StatDatum, "StatDatum")
        Me.StatDatum.MitEinheit = True
        Me.StatDatum.Name = "StatDatum"
        Me.StatDatum.ReadOnlyValue = True
        Me.StatDatum.TextAnzeige = "Erstellungsdatum des Datensatzes:"
        Me.StatDatum.TextEinheit = "(DD.MM.YY)"
        Me.StatDatum.TextWert = Nothing
        Me.StatDatum.ToolTipText = Nothing
        '
        'StatNachkomma
        '
        Me.StatNachkomma.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatNachkomma.BackColorValue = System.Drawing.Color.Black
        Me.StatNachkomma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatNachkomma.FontColorValue = System.Drawing.Color.White
        Me.StatNachkomma.FontValue = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        resources.ApplyResources(Me.StatNachkomma, "StatNachkomma")
        Me.StatNachkomma.MitEinheit = False
        Me.StatNachkomma.Name = "StatNachkomma"
        Me.StatNachkomma.ReadOnlyValue = True
        Me.StatNachkomma.TextAnzeige = "Nachkommastellen:"
        Me.StatNachkomma.TextEinheit = "Einheit"
        Me.StatNachkomma.TextWert = Nothing
        Me.StatNachkomma.ToolTipText = Nothing
        '
        'StatWährung
        '
        Me.StatWährung.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatWährung.BackColorValue = System.Drawing.Color.Black
        Me.StatWährung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatWährung.FontColorValue = System.Drawing.Color.White
        Me.StatWährung.FontValue = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        resources.ApplyResources(Me.StatWährung, "StatWährung")
        Me.StatWährung.MitEinheit = False
        Me.StatWährung.Name = "StatWährung"
        Me.StatWährung.ReadOnlyValue = True
        Me.StatWährung.TextAnzeige = "Währung:"
        Me.StatWährung.TextEinheit = "Einheit"
        Me.StatWährung.TextWert = Nothing
        Me.StatWährung.ToolTipText = Nothing
        '
        'StatLändercode
        '
        Me.StatLändercode.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatLändercode.BackColorValue = System.Drawing.Color.Black
        Me.StatLändercode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatLändercode.FontColorValue = System.Drawing.Color.White
        Me.StatLändercode.FontValue = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        resources.ApplyResources(Me.StatLändercode, "StatLändercode")
        Me.StatLändercode.MitEinheit = False
        Me.StatLändercode.Name = "StatLändercode"
        Me.StatLändercode.ReadOnlyValue = True
        Me.StatLändercode.TextAnzeige = "Ländercode:"
        Me.StatLändercode.TextEinheit = "Einheit"
        Me.StatLändercode.TextWert = Nothing
        Me.StatLändercode.ToolTipText = Nothing
        '
        'StatEvadts
        '
        Me.StatEvadts.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatEvadts.BackColorValue = System.Drawing.Color.Black
        Me.StatEvadts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatEvadts.FontColorValue = System.Drawing.Color.White
        Me.StatEvadts.FontValue = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        resources.ApplyResources(Me.StatEvadts, "StatEvadts")
        Me.StatEvadts.MitEinheit = False
        Me.StatEvadts.Name = "StatEvadts"
        Me.StatEvadts.ReadOnlyValue = True
        Me.StatEvadts.TextAnzeige = "Evadts-Version:"
        Me.StatEvadts.TextEinheit = "Einheit"
        Me.StatEvadts.TextWert = Nothing
        Me.StatEvadts.ToolTipText = Nothing
        '
        'StatVariante
        '
        Me.StatVariante.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatVariante.BackColorValue = System.Drawing.Color.Black
        Me.StatVariante.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatVariante.FontColorValue = System.Drawing.Color.White
        Me.StatVariante.FontValue = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        resources.ApplyResources(Me.StatVariante, "StatVariante")
        Me.StatVariante.MitEinheit = False
        Me.StatVariante.Name = "StatVariante"
        Me.StatVariante.ReadOnlyValue = True
        Me.StatVariante.TextAnzeige = "Variante:"
        Me.StatVariante.TextEinheit = "Einheit"
        Me.StatVariante.TextWert = Nothing
        Me.StatVariante.ToolTipText = Nothing
        '
        'StatAutomatentyp
        '
        Me.StatAutomatentyp.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatAutomatentyp.BackColorValue = System.Drawing.Color.Black
        Me.StatAutomatentyp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatAutomatentyp.FontColorValue = System.Drawing.Color.White
        Me.StatAutomatentyp.FontValue = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        resources.ApplyResources(Me.StatAutomatentyp, "StatAutomatentyp")
        Me.StatAutomatentyp.MitEinheit = False
        Me.StatAutomatentyp.Name = "StatAutomatentyp"
        Me.StatAutomatentyp.ReadOnlyValue = True
        Me.StatAutomatentyp.TextAnzeige = "Automatentyp:"
        Me.StatAutomatentyp.TextEinheit = "Einheit"
        Me.StatAutomatentyp.TextWert = Nothing
        Me.StatAutomatentyp.ToolTipText = Nothing
        '
        'StatAutomatennummer
        '
        Me.StatAutomatennummer.BackColor = System.Drawing.SystemColors.ControlLight
        Me.StatAutomatennummer.BackColorValue = System.Drawing.Color.Black
        Me.StatAutomatennummer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StatAutomatennummer.FontColorValue = System.Drawing.Color.White
        Me.StatAutomatennummer.FontValue = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        resources.ApplyResources(Me.StatAutomatennummer, "StatAutomatennummer")
        Me.StatAutomatennummer.MitEinheit = False
        Me.StatAutomatennummer.Name = "StatAutomatennummer"
        Me.StatAutomatennummer.ReadOnlyValue = True
        Me.StatAutomatennummer.TextAnzeige = "Automatenummer:"
        Me.StatAutomatennummer.TextEinheit = "Einheit"
        Me.StatAutomatennummer.TextWert = Nothing
        Me.StatAutomatennummer.ToolTipText = Nothing
        '
        'tpJournal
        '
        Me.tpJournal.Controls.Add(Me.TabControl4)
        resources.ApplyResources(Me.tpJournal, "tpJournal")
        Me.tpJournal.Name = "tpJournal"
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.Verkäufe)
        Me.TabControl4.Controls.Add(Me.Fehler_)
        Me.TabControl4.Controls.Add(Me.Öffnungen)
        Me.TabControl4.Controls.Add(Me.JournalKomplett)
        resources.ApplyResources(Me.TabControl4, "TabControl4")
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        '
        'Verkäufe
        '
        Me.Verkäufe.Controls.Add(Me.optMischzahlung)
        Me.Verkäufe.Controls.Add(Me.optToken)
        Me.Verkäufe.Controls.Add(Me.optCashless2)
        Me.Verkäufe.Controls.Add(Me.optCashless1)
        Me.Verkäufe.Controls.Add(Me.optBar)
        Me.Verkäufe.Controls.Add(Me.optAlleVerkäufe)
        Me.Verkäufe.Controls.Add(Me.fraVerkäufe)
        resources.ApplyResources(Me.Verkäufe, "Verkäufe")
        Me.Verkäufe.Name = "Verkäufe"
        Me.Verkäufe.UseVisualStyleBackColor = True
        '
        'optMischzahlung
        '
        resources.ApplyResources(Me.optMischzahlung, "optMischzahlung")
        Me.optMischzahlung.Name = "optMischzahlung"
        Me.optMischzahlung.UseVisualStyleBackColor = True
        '
        'optToken
        '
        resources.ApplyResources(Me.optToken, "optToken")
        Me.optToken.Name = "optToken"
        Me.optToken.UseVisualStyleBackColor = True
        '
        'optCashless2
        '
        resources.ApplyResources(Me.optCashless2, "optCashless2")
        Me.optCashless2.Name = "optCashless2"
        Me.optCashless2.UseVisualStyleBackColor = True
        '
        'optCashless1
        '
        resources.ApplyResources(Me.optCashless1, "optCashless1")
        Me.optCashless1.Name = "optCashless1"
        Me.optCashless1.UseVisualStyleBackColor = True
        '
        'optBar
        '
        resources.ApplyResources(Me.optBar, "optBar")
        Me.optBar.Name = "optBar"
        Me.optBar.UseVisualStyleBackColor = True
        '
        'optAlleVerkäufe
        '
        resources.ApplyResources(Me.optAlleVerkäufe, "optAlleVerkäufe")
        Me.optAlleVerkäufe.Checked = True
        Me.optAlleVerkäufe.Name = "optAlleVerkäufe"
        Me.optAlleVerkäufe.TabStop = True
        Me.optAlleVerkäufe.UseVisualStyleBackColor = True
        '
        'fraVerkäufe
        '
        Me.fraVerkäufe.Controls.Add(Me.Panel5)
        Me.fraVerkäufe.Controls.Add(Me.lsvBarverkäufe)
        resources.ApplyResources(Me.fraVerkäufe, "fraVerkäufe")
        Me.fraVerkäufe.Name = "fraVerkäufe"
        Me.fraVerkäufe.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.txtGesamtverkaufswertBar)
        Me.Panel5.Controls.Add(Me.Label37)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'txtGesamtverkaufswertBar
        '
        Me.txtGesamtverkaufswertBar.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtGesamtverkaufswertBar, "txtGesamtverkaufswertBar")
        Me.txtGesamtverkaufswertBar.ForeColor = System.Drawing.Color.White
        Me.txtGesamtverkaufswertBar.Name = "txtGesamtverkaufswertBar"
        Me.txtGesamtverkaufswertBar.ReadOnly = True
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'lsvBarverkäufe
        '
        Me.lsvBarverkäufe.BackColor = System.Drawing.Color.Silver
        Me.lsvBarverkäufe.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.AnzahlBar, Me.AnwahlVerkauf, Me.DatumBar, Me.UhrzeitBar, Me.VerkaufswertBar})
        resources.ApplyResources(Me.lsvBarverkäufe, "lsvBarverkäufe")
        Me.lsvBarverkäufe.GridLines = True
        Me.lsvBarverkäufe.MultiSelect = False
        Me.lsvBarverkäufe.Name = "lsvBarverkäufe"
        Me.lsvBarverkäufe.UseCompatibleStateImageBehavior = False
        Me.lsvBarverkäufe.View = System.Windows.Forms.View.Details
        '
        'AnzahlBar
        '
        resources.ApplyResources(Me.AnzahlBar, "AnzahlBar")
        '
        'AnwahlVerkauf
        '
        resources.ApplyResources(Me.AnwahlVerkauf, "AnwahlVerkauf")
        '
        'DatumBar
        '
        resources.ApplyResources(Me.DatumBar, "DatumBar")
        '
        'UhrzeitBar
        '
        resources.ApplyResources(Me.UhrzeitBar, "UhrzeitBar")
        '
        'VerkaufswertBar
        '
        resources.ApplyResources(Me.VerkaufswertBar, "VerkaufswertBar")
        '
        'Fehler_
        '
        Me.Fehler_.Controls.Add(Me.fraFehler)
        resources.ApplyResources(Me.Fehler_, "Fehler_")
        Me.Fehler_.Name = "Fehler_"
        Me.Fehler_.UseVisualStyleBackColor = True
        '
        'fraFehler
        '
        Me.fraFehler.Controls.Add(Me.lsvFehler)
        resources.ApplyResources(Me.fraFehler, "fraFehler")
        Me.fraFehler.Name = "fraFehler"
        Me.fraFehler.TabStop = False
        '
        'lsvFehler
        '
        Me.lsvFehler.BackColor = System.Drawing.Color.Silver
        Me.lsvFehler.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Fehleranzahl, Me.Fehlerdatum, Me.Fehleruhrzeit, Me.Fehlercode, Me.Fehlertext, Me.Fehlereinzelanzahl, Me.Betrieb, Me.Status})
        resources.ApplyResources(Me.lsvFehler, "lsvFehler")
        Me.lsvFehler.ForeColor = System.Drawing.Color.Maroon
        Me.lsvFehler.GridLines = True
        Me.lsvFehler.Name = "lsvFehler"
        Me.lsvFehler.UseCompatibleStateImageBehavior = False
        Me.lsvFehler.View = System.Windows.Forms.View.Details
        '
        'Fehleranzahl
        '
        resources.ApplyResources(Me.Fehleranzahl, "Fehleranzahl")
        '
        'Fehlerdatum
        '
        resources.ApplyResources(Me.Fehlerdatum, "Fehlerdatum")
        '
        'Fehleruhrzeit
        '
        resources.ApplyResources(Me.Fehleruhrzeit, "Fehleruhrzeit")
        '
        'Fehlercode
        '
        resources.ApplyResources(Me.Fehlercode, "Fehlercode")
        '
        'Fehlertext
        '
        resources.ApplyResources(Me.Fehlertext, "Fehlertext")
        '
        'Fehlereinzelanzahl
        '
        resources.ApplyResources(Me.Fehlereinzelanzahl, "Fehlereinzelanzahl")
        '
        'Betrieb
        '
        resources.ApplyResources(Me.Betrieb, "Betrieb")
        '
        'Status
        '
        resources.ApplyResources(Me.Status, "Status")
        '
        'Öffnungen
        '
        Me.Öffnungen.Controls.Add(Me.fraReinigungen)
        Me.Öffnungen.Controls.Add(Me.fraTüröffnungen)
        resources.ApplyResources(Me.Öffnungen, "Öffnungen")
        Me.Öffnungen.Name = "Öffnungen"
        Me.Öffnungen.UseVisualStyleBackColor = True
        '
        'fraReinigungen
        '
        Me.fraReinigungen.Controls.Add(Me.lsvReinigungen)
        resources.ApplyResources(Me.fraReinigungen, "fraReinigungen")
        Me.fraReinigungen.Name = "fraReinigungen"
        Me.fraReinigungen.TabStop = False
        '
        'lsvReinigungen
        '
        Me.lsvReinigungen.BackColor = System.Drawing.Color.Silver
        Me.lsvReinigungen.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        resources.ApplyResources(Me.lsvReinigungen, "lsvReinigungen")
        Me.lsvReinigungen.GridLines = True
        Me.lsvReinigungen.Name = "lsvReinigungen"
        Me.lsvReinigungen.UseCompatibleStateImageBehavior = False
        Me.lsvReinigungen.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        resources.ApplyResources(Me.ColumnHeader10, "ColumnHeader10")
        '
        'ColumnHeader11
        '
        resources.ApplyResources(Me.ColumnHeader11, "ColumnHeader11")
        '
        'ColumnHeader12
        '
        resources.ApplyResources(Me.ColumnHeader12, "ColumnHeader12")
        '
        'fraTüröffnungen
        '
        Me.fraTüröffnungen.Controls.Add(Me.lsvTüröffnungen)
        resources.ApplyResources(Me.fraTüröffnungen, "fraTüröffnungen")
        Me.fraTüröffnungen.Name = "fraTüröffnungen"
        Me.fraTüröffnungen.TabStop = False
        '
        'lsvTüröffnungen
        '
        Me.lsvTüröffnungen.BackColor = System.Drawing.Color.Silver
        Me.lsvTüröffnungen.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Öffnungsanzahl, Me.Öffnungsdatum, Me.Öffnungsuhrzeit, Me.Kartennummer})
        resources.ApplyResources(Me.lsvTüröffnungen, "lsvTüröffnungen")
        Me.lsvTüröffnungen.GridLines = True
        Me.lsvTüröffnungen.Name = "lsvTüröffnungen"
        Me.lsvTüröffnungen.UseCompatibleStateImageBehavior = False
        Me.lsvTüröffnungen.View = System.Windows.Forms.View.Details
        '
        'Öffnungsanzahl
        '
        resources.ApplyResources(Me.Öffnungsanzahl, "Öffnungsanzahl")
        '
        'Öffnungsdatum
        '
        resources.ApplyResources(Me.Öffnungsdatum, "Öffnungsdatum")
        '
        'Öffnungsuhrzeit
        '
        resources.ApplyResources(Me.Öffnungsuhrzeit, "Öffnungsuhrzeit")
        '
        'Kartennummer
        '
        resources.ApplyResources(Me.Kartennummer, "Kartennummer")
        '
        'JournalKomplett
        '
        Me.JournalKomplett.Controls.Add(Me.fraJournal)
        resources.ApplyResources(Me.JournalKomplett, "JournalKomplett")
        Me.JournalKomplett.Name = "JournalKomplett"
        Me.JournalKomplett.UseVisualStyleBackColor = True
        '
        'fraJournal
        '
        Me.fraJournal.Controls.Add(Me.lsvJournal)
        resources.ApplyResources(Me.fraJournal, "fraJournal")
        Me.fraJournal.Name = "fraJournal"
        Me.fraJournal.TabStop = False
        '
        'lsvJournal
        '
        Me.lsvJournal.BackColor = System.Drawing.Color.Silver
        Me.lsvJournal.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Journaldate, Me.Jorunaltime, Me.Journalnummer, Me.Journalcode, Me.Journaltext, Me.DTS})
        resources.ApplyResources(Me.lsvJournal, "lsvJournal")
        Me.lsvJournal.GridLines = True
        Me.lsvJournal.Name = "lsvJournal"
        Me.lsvJournal.UseCompatibleStateImageBehavior = False
        Me.lsvJournal.View = System.Windows.Forms.View.Details
        '
        'Journaldate
        '
        resources.ApplyResources(Me.Journaldate, "Journaldate")
        '
        'Jorunaltime
        '
        resources.ApplyResources(Me.Jorunaltime, "Jorunaltime")
        '
        'Journalnummer
        '
        resources.ApplyResources(Me.Journalnummer, "Journalnummer")
        '
        'Journalcode
        '
        resources.ApplyResources(Me.Journalcode, "Journalcode")
        '
        'Journaltext
        '
        resources.ApplyResources(Me.Journaltext, "Journaltext")
        '
        'DTS
        '
        resources.ApplyResources(Me.DTS, "DTS")
        '
        'ColumnHeader6
        '
        resources.ApplyResources(Me.ColumnHeader6, "ColumnHeader6")
        '
        'ColumnHeader5
        '
        resources.ApplyResources(Me.ColumnHeader5, "ColumnHeader5")
        '
        'ColumnHeader4
        '
        resources.ApplyResources(Me.ColumnHeader4, "ColumnHeader4")
        '
        'Timer1
        '
        Me.Timer1.Interval = 40
        '
        'tpStatistik2
        '
        Me.tpStatistik2.BackColor = System.Drawing.SystemColors.Control
        Me.tpStatistik2.Controls.Add(Me.TabControl2)
        resources.ApplyResources(Me.tpStatistik2, "tpStatistik2")
        Me.tpStatistik2.Name = "tpStatistik2"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.Annahmen)
        Me.TabControl2.Controls.Add(Me.Anwahl)
        Me.TabControl2.Controls.Add(Me.Tuben)
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        '
        'Annahmen
        '
        Me.Annahmen.Controls.Add(Me.fraToken)
        Me.Annahmen.Controls.Add(Me.fraGeldwerte)
        Me.Annahmen.Controls.Add(Me.fraBanknoten)
        Me.Annahmen.Controls.Add(Me.fraMünzen)
        resources.ApplyResources(Me.Annahmen, "Annahmen")
        Me.Annahmen.Name = "Annahmen"
        '
        'fraToken
        '
        Me.fraToken.Controls.Add(Me.Panel7)
        Me.fraToken.Controls.Add(Me.lsvToken)
        resources.ApplyResources(Me.fraToken, "fraToken")
        Me.fraToken.Name = "fraToken"
        Me.fraToken.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.txtTokenInitGesamt)
        Me.Panel7.Controls.Add(Me.txtTokenRückGesamt)
        Me.Panel7.Controls.Add(Me.Label13)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'txtTokenInitGesamt
        '
        Me.txtTokenInitGesamt.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtTokenInitGesamt, "txtTokenInitGesamt")
        Me.txtTokenInitGesamt.ForeColor = System.Drawing.Color.White
        Me.txtTokenInitGesamt.Name = "txtTokenInitGesamt"
        Me.txtTokenInitGesamt.ReadOnly = True
        '
        'txtTokenRückGesamt
        '
        Me.txtTokenRückGesamt.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtTokenRückGesamt, "txtTokenRückGesamt")
        Me.txtTokenRückGesamt.ForeColor = System.Drawing.Color.White
        Me.txtTokenRückGesamt.Name = "txtTokenRückGesamt"
        Me.txtTokenRückGesamt.ReadOnly = True
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'lsvToken
        '
        Me.lsvToken.BackColor = System.Drawing.Color.Silver
        Me.lsvToken.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15})
        resources.ApplyResources(Me.lsvToken, "lsvToken")
        Me.lsvToken.GridLines = True
        Me.lsvToken.Name = "lsvToken"
        Me.lsvToken.UseCompatibleStateImageBehavior = False
        Me.lsvToken.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader13
        '
        resources.ApplyResources(Me.ColumnHeader13, "ColumnHeader13")
        '
        'ColumnHeader14
        '
        resources.ApplyResources(Me.ColumnHeader14, "ColumnHeader14")
        '
        'ColumnHeader15
        '
        resources.ApplyResources(Me.ColumnHeader15, "ColumnHeader15")
        '
        'fraGeldwerte
        '
        Me.fraGeldwerte.Controls.Add(Me.txtBanknotenwertGesamt)
        Me.fraGeldwerte.Controls.Add(Me.Label42)
        Me.fraGeldwerte.Controls.Add(Me.txtTubenwertGesamt)
        Me.fraGeldwerte.Controls.Add(Me.txtMünzwertGesamt)
        Me.fraGeldwerte.Controls.Add(Me.Label41)
        Me.fraGeldwerte.Controls.Add(Me.Label40)
        resources.ApplyResources(Me.fraGeldwerte, "fraGeldwerte")
        Me.fraGeldwerte.Name = "fraGeldwerte"
        Me.fraGeldwerte.TabStop = False
        '
        'txtBanknotenwertGesamt
        '
        Me.txtBanknotenwertGesamt.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtBanknotenwertGesamt, "txtBanknotenwertGesamt")
        Me.txtBanknotenwertGesamt.Name = "txtBanknotenwertGesamt"
        Me.txtBanknotenwertGesamt.ReadOnly = True
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'txtTubenwertGesamt
        '
        Me.txtTubenwertGesamt.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtTubenwertGesamt, "txtTubenwertGesamt")
        Me.txtTubenwertGesamt.Name = "txtTubenwertGesamt"
        Me.txtTubenwertGesamt.ReadOnly = True
        '
        'txtMünzwertGesamt
        '
        Me.txtMünzwertGesamt.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtMünzwertGesamt, "txtMünzwertGesamt")
        Me.txtMünzwertGesamt.Name = "txtMünzwertGesamt"
        Me.txtMünzwertGesamt.ReadOnly = True
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'fraBanknoten
        '
        Me.fraBanknoten.Controls.Add(Me.Panel2)
        Me.fraBanknoten.Controls.Add(Me.lsvBanknoten)
        resources.ApplyResources(Me.fraBanknoten, "fraBanknoten")
        Me.fraBanknoten.Name = "fraBanknoten"
        Me.fraBanknoten.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.txtNotenInitGesamt)
        Me.Panel2.Controls.Add(Me.txtNotenRückGesamt)
        Me.Panel2.Controls.Add(Me.Label34)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'txtNotenInitGesamt
        '
        Me.txtNotenInitGesamt.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtNotenInitGesamt, "txtNotenInitGesamt")
        Me.txtNotenInitGesamt.ForeColor = System.Drawing.Color.White
        Me.txtNotenInitGesamt.Name = "txtNotenInitGesamt"
        Me.txtNotenInitGesamt.ReadOnly = True
        '
        'txtNotenRückGesamt
        '
        Me.txtNotenRückGesamt.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtNotenRückGesamt, "txtNotenRückGesamt")
        Me.txtNotenRückGesamt.ForeColor = System.Drawing.Color.White
        Me.txtNotenRückGesamt.Name = "txtNotenRückGesamt"
        Me.txtNotenRückGesamt.ReadOnly = True
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'lsvBanknoten
        '
        Me.lsvBanknoten.BackColor = System.Drawing.Color.Silver
        Me.lsvBanknoten.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.AnnahmeBanknote, Me.RückstellungBanknote, Me.InitialisierungBanknote})
        resources.ApplyResources(Me.lsvBanknoten, "lsvBanknoten")
        Me.lsvBanknoten.GridLines = True
        Me.lsvBanknoten.Name = "lsvBanknoten"
        Me.lsvBanknoten.UseCompatibleStateImageBehavior = False
        Me.lsvBanknoten.View = System.Windows.Forms.View.Details
        '
        'AnnahmeBanknote
        '
        resources.ApplyResources(Me.AnnahmeBanknote, "AnnahmeBanknote")
        '
        'RückstellungBanknote
        '
        resources.ApplyResources(Me.RückstellungBanknote, "RückstellungBanknote")
        '
        'InitialisierungBanknote
        '
        resources.ApplyResources(Me.InitialisierungBanknote, "InitialisierungBanknote")
        '
        'fraMünzen
        '
        Me.fraMünzen.Controls.Add(Me.Panel1)
        Me.fraMünzen.Controls.Add(Me.lsvMünzen)
        resources.ApplyResources(Me.fraMünzen, "fraMünzen")
        Me.fraMünzen.Name = "fraMünzen"
        Me.fraMünzen.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtMünzenInitGesamt)
        Me.Panel1.Controls.Add(Me.txtMünzenRückGesamt)
        Me.Panel1.Controls.Add(Me.Label32)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'txtMünzenInitGesamt
        '
        Me.txtMünzenInitGesamt.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtMünzenInitGesamt, "txtMünzenInitGesamt")
        Me.txtMünzenInitGesamt.ForeColor = System.Drawing.Color.White
        Me.txtMünzenInitGesamt.Name = "txtMünzenInitGesamt"
        Me.txtMünzenInitGesamt.ReadOnly = True
        '
        'txtMünzenRückGesamt
        '
        Me.txtMünzenRückGesamt.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtMünzenRückGesamt, "txtMünzenRückGesamt")
        Me.txtMünzenRückGesamt.ForeColor = System.Drawing.Color.White
        Me.txtMünzenRückGesamt.Name = "txtMünzenRückGesamt"
        Me.txtMünzenRückGesamt.ReadOnly = True
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'lsvMünzen
        '
        Me.lsvMünzen.BackColor = System.Drawing.Color.Silver
        Me.lsvMünzen.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.AnnahmeMünzen, Me.RückstellungMünzen, Me.InitialisierungMünzen})
        resources.ApplyResources(Me.lsvMünzen, "lsvMünzen")
        Me.lsvMünzen.GridLines = True
        Me.lsvMünzen.Name = "lsvMünzen"
        Me.lsvMünzen.UseCompatibleStateImageBehavior = False
        Me.lsvMünzen.View = System.Windows.Forms.View.Details
        '
        'AnnahmeMünzen
        '
        resources.ApplyResources(Me.AnnahmeMünzen, "AnnahmeMünzen")
        '
        'RückstellungMünzen
        '
        resources.ApplyResources(Me.RückstellungMünzen, "RückstellungMünzen")
        '
        'InitialisierungMünzen
        '
        resources.ApplyResources(Me.InitialisierungMünzen, "InitialisierungMünzen")
        '
        'Anwahl
        '
        Me.Anwahl.Controls.Add(Me.fraAnwahl)
        resources.ApplyResources(Me.Anwahl, "Anwahl")
        Me.Anwahl.Name = "Anwahl"
        '
        'fraAnwahl
        '
        Me.fraAnwahl.Controls.Add(Me.Panel8)
        Me.fraAnwahl.Controls.Add(Me.Panel3)
        Me.fraAnwahl.Controls.Add(Me.lsvAnwahl)
        resources.ApplyResources(Me.fraAnwahl, "fraAnwahl")
        Me.fraAnwahl.Name = "fraAnwahl"
        Me.fraAnwahl.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Controls.Add(Me.Label7)
        Me.Panel8.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.txtLeeranwahlenRück)
        Me.Panel3.Controls.Add(Me.txtGesamtfreiverkäufeInit)
        Me.Panel3.Controls.Add(Me.txtGesamtfreiverkäufeRück)
        Me.Panel3.Controls.Add(Me.txtGesamttestverkäufeRück)
        Me.Panel3.Controls.Add(Me.txtGesamtverkäufeRück)
        Me.Panel3.Controls.Add(Me.txtGesamttestverkäufeInit)
        Me.Panel3.Controls.Add(Me.txtGesamtverkäufeInit)
        Me.Panel3.Controls.Add(Me.Label35)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'txtLeeranwahlenRück
        '
        Me.txtLeeranwahlenRück.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtLeeranwahlenRück, "txtLeeranwahlenRück")
        Me.txtLeeranwahlenRück.ForeColor = System.Drawing.Color.White
        Me.txtLeeranwahlenRück.Name = "txtLeeranwahlenRück"
        Me.txtLeeranwahlenRück.ReadOnly = True
        '
        'txtGesamtfreiverkäufeInit
        '
        Me.txtGesamtfreiverkäufeInit.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtGesamtfreiverkäufeInit, "txtGesamtfreiverkäufeInit")
        Me.txtGesamtfreiverkäufeInit.ForeColor = System.Drawing.Color.White
        Me.txtGesamtfreiverkäufeInit.Name = "txtGesamtfreiverkäufeInit"
        Me.txtGesamtfreiverkäufeInit.ReadOnly = True
        '
        'txtGesamtfreiverkäufeRück
        '
        Me.txtGesamtfreiverkäufeRück.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtGesamtfreiverkäufeRück, "txtGesamtfreiverkäufeRück")
        Me.txtGesamtfreiverkäufeRück.ForeColor = System.Drawing.Color.White
        Me.txtGesamtfreiverkäufeRück.Name = "txtGesamtfreiverkäufeRück"
        Me.txtGesamtfreiverkäufeRück.ReadOnly = True
        '
        'txtGesamttestverkäufeRück
        '
        Me.txtGesamttestverkäufeRück.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtGesamttestverkäufeRück, "txtGesamttestverkäufeRück")
        Me.txtGesamttestverkäufeRück.ForeColor = System.Drawing.Color.White
        Me.txtGesamttestverkäufeRück.Name = "txtGesamttestverkäufeRück"
        Me.txtGesamttestverkäufeRück.ReadOnly = True
        '
        'txtGesamtverkäufeRück
        '
        Me.txtGesamtverkäufeRück.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtGesamtverkäufeRück, "txtGesamtverkäufeRück")
        Me.txtGesamtverkäufeRück.ForeColor = System.Drawing.Color.White
        Me.txtGesamtverkäufeRück.Name = "txtGesamtverkäufeRück"
        Me.txtGesamtverkäufeRück.ReadOnly = True
        '
        'txtGesamttestverkäufeInit
        '
        Me.txtGesamttestverkäufeInit.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtGesamttestverkäufeInit, "txtGesamttestverkäufeInit")
        Me.txtGesamttestverkäufeInit.ForeColor = System.Drawing.Color.White
        Me.txtGesamttestverkäufeInit.Name = "txtGesamttestverkäufeInit"
        Me.txtGesamttestverkäufeInit.ReadOnly = True
        '
        'txtGesamtverkäufeInit
        '
        Me.txtGesamtverkäufeInit.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtGesamtverkäufeInit, "txtGesamtverkäufeInit")
        Me.txtGesamtverkäufeInit.ForeColor = System.Drawing.Color.White
        Me.txtGesamtverkäufeInit.Name = "txtGesamtverkäufeInit"
        Me.txtGesamtverkäufeInit.ReadOnly = True
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'lsvAnwahl
        '
        Me.lsvAnwahl.BackColor = System.Drawing.Color.Silver
        Me.lsvAnwahl.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Preiswahl, Me.Bezeichnung, Me.PreisA, Me.PreisB, Me.PreisC, Me.VerkäufeRück, Me.Gesamtverkäufe, Me.TestverkäufeRück, Me.Gesamttestverkäufe, Me.FreiverkäufeRück, Me.Gesamtfreiverkäufe, Me.Leeranwahlen})
        resources.ApplyResources(Me.lsvAnwahl, "lsvAnwahl")
        Me.lsvAnwahl.ForeColor = System.Drawing.Color.Black
        Me.lsvAnwahl.GridLines = True
        Me.lsvAnwahl.MultiSelect = False
        Me.lsvAnwahl.Name = "lsvAnwahl"
        Me.lsvAnwahl.UseCompatibleStateImageBehavior = False
        Me.lsvAnwahl.View = System.Windows.Forms.View.Details
        '
        'Preiswahl
        '
        resources.ApplyResources(Me.Preiswahl, "Preiswahl")
        '
        'Bezeichnung
        '
        resources.ApplyResources(Me.Bezeichnung, "Bezeichnung")
        '
        'PreisA
        '
        resources.ApplyResources(Me.PreisA, "PreisA")
        '
        'PreisB
        '
        resources.ApplyResources(Me.PreisB, "PreisB")
        '
        'PreisC
        '
        resources.ApplyResources(Me.PreisC, "PreisC")
        '
        'VerkäufeRück
        '
        resources.ApplyResources(Me.VerkäufeRück, "VerkäufeRück")
        '
        'Gesamtverkäufe
        '
        resources.ApplyResources(Me.Gesamtverkäufe, "Gesamtverkäufe")
        '
        'TestverkäufeRück
        '
        resources.ApplyResources(Me.TestverkäufeRück, "TestverkäufeRück")
        '
        'Gesamttestverkäufe
        '
        resources.ApplyResources(Me.Gesamttestverkäufe, "Gesamttestverkäufe")
        '
        'FreiverkäufeRück
        '
        resources.ApplyResources(Me.FreiverkäufeRück, "FreiverkäufeRück")
        '
        'Gesamtfreiverkäufe
        '
        resources.ApplyResources(Me.Gesamtfreiverkäufe, "Gesamtfreiverkäufe")
        '
        'Leeranwahlen
        '
        resources.ApplyResources(Me.Leeranwahlen, "Leeranwahlen")
        '
        'Tuben
        '
        Me.Tuben.Controls.Add(Me.fraTuben)
        resources.ApplyResources(Me.Tuben, "Tuben")
        Me.Tuben.Name = "Tuben"
        '
        'fraTuben
        '
        Me.fraTuben.Controls.Add(Me.Panel4)
        Me.fraTuben.Controls.Add(Me.lsvTuben)
        resources.ApplyResources(Me.fraTuben, "fraTuben")
        Me.fraTuben.Name = "fraTuben"
        Me.fraTuben.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.txtTubeninhalt)
        Me.Panel4.Controls.Add(Me.Label36)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'txtTubeninhalt
        '
        Me.txtTubeninhalt.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.txtTubeninhalt, "txtTubeninhalt")
        Me.txtTubeninhalt.ForeColor = System.Drawing.Color.White
        Me.txtTubeninhalt.Name = "txtTubeninhalt"
        Me.txtTubeninhalt.ReadOnly = True
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'lsvTuben
        '
        Me.lsvTuben.BackColor = System.Drawing.Color.Silver
        Me.lsvTuben.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Wert, Me.Tubeninhalt})
        resources.ApplyResources(Me.lsvTuben, "lsvTuben")
        Me.lsvTuben.GridLines = True
        Me.lsvTuben.MultiSelect = False
        Me.lsvTuben.Name = "lsvTuben"
        Me.lsvTuben.UseCompatibleStateImageBehavior = False
        Me.lsvTuben.View = System.Windows.Forms.View.Details
        '
        'Wert
        '
        resources.ApplyResources(Me.Wert, "Wert")
        '
        'Tubeninhalt
        '
        resources.ApplyResources(Me.Tubeninhalt, "Tubeninhalt")
        '
        'Statistik
        '
        resources.ApplyResources(Me, "$this")
        Me.DoubleBuffered = True
        Me.Name = "Statistik"
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.tabControl1.ResumeLayout(False)
        CType(Me.dataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PgMonitor.ResumeLayout(False)
        CType(Me.TransmittingBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpStatistik.ResumeLayout(False)
        Me.fraAllgVerk.ResumeLayout(False)
        Me.fraAllgKomp.ResumeLayout(False)
        Me.fraAutomatendaten.ResumeLayout(False)
        Me.tpJournal.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.Verkäufe.ResumeLayout(False)
        Me.Verkäufe.PerformLayout()
        Me.fraVerkäufe.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Fehler_.ResumeLayout(False)
        Me.fraFehler.ResumeLayout(False)
        Me.Öffnungen.ResumeLayout(False)
        Me.fraReinigungen.ResumeLayout(False)
        Me.fraTüröffnungen.ResumeLayout(False)
        Me.JournalKomplett.ResumeLayout(False)
        Me.fraJournal.ResumeLayout(False)
        Me.tpStatistik2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.Annahmen.ResumeLayout(False)
        Me.fraToken.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.fraGeldwerte.ResumeLayout(False)
        Me.fraGeldwerte.PerformLayout()
        Me.fraBanknoten.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.fraMünzen.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Anwahl.ResumeLayout(False)
        Me.fraAnwahl.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Tuben.ResumeLayout(False)
        Me.fraTuben.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


    Private Sub Statistik_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The tooltip is created in the constructor without the designer's components container,
        ' so it is not disposed with that container and is disposed here instead.
        ToolTipInfo.Dispose()
    End Sub
#End Region
End Class
