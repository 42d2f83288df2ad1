Partial Class Allgemein
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Allgemein))
        Me.fraKonfig = New System.Windows.Forms.GroupBox
        Me.tabMünzen = New System.Windows.Forms.TabControl
        Me.tabSperren = New System.Windows.Forms.TabPage
        Me.fraOhneWechselgeld = New System.Windows.Forms.GroupBox
        Me.clbOhneWechsel = New System.Windows.Forms.CheckedListBox
        Me.fraBeiWechselgeld = New System.Windows.Forms.GroupBox
        Me.clbMitWechsel = New System.Windows.Forms.CheckedListBox
        Me.tabSortierer = New System.Windows.Forms.TabPage
        Me.pnlSortiereinstellung = New System.Windows.Forms.Panel
        Me.Sortiergrid1 = New ModulLantario.Sortiergrid
        Me.pnlMünzsortierung = New System.Windows.Forms.Panel
        Me.cboMünzsortierung = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.numMaxRückgabe = New System.Windows.Forms.NumericUpDown
        Me.numMaxAnnahme = New System.Windows.Forms.NumericUpDown
        Me.cboTubenleermeldung = New System.Windows.Forms.ComboBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.chkAutoKonfig = New System.Windows.Forms.CheckBox
        Me.fraAudit = New System.Windows.Forms.GroupBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dupAuditminuten = New System.Windows.Forms.NumericUpDown
        Me.dupAuditstunden = New System.Windows.Forms.NumericUpDown
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.optOffline = New System.Windows.Forms.RadioButton
        Me.optOnline = New System.Windows.Forms.RadioButton
        Me.fraVerkaufseinstellungen = New System.Windows.Forms.GroupBox
        Me.fraKauf = New System.Windows.Forms.GroupBox
        Me.optRückgabe = New System.Windows.Forms.RadioButton
        Me.optKaufzwang = New System.Windows.Forms.RadioButton
        Me.fraVend = New System.Windows.Forms.GroupBox
        Me.optMulti = New System.Windows.Forms.RadioButton
        Me.optSingle = New System.Windows.Forms.RadioButton
        Me.fraKreditsystem = New System.Windows.Forms.GroupBox
        Me.fraToken = New System.Windows.Forms.GroupBox
        Me.numToken3 = New System.Windows.Forms.NumericUpDown
        Me.numToken2 = New System.Windows.Forms.NumericUpDown
        Me.numToken1 = New System.Windows.Forms.NumericUpDown
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.cboVorwahlzeit = New System.Windows.Forms.ComboBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboKreditsystem = New System.Windows.Forms.ComboBox
        Me.fraBeleuchtung = New System.Windows.Forms.GroupBox
        Me.fraBeleuchtungBis = New System.Windows.Forms.GroupBox
        Me.dupBeleuchtungBisMin = New System.Windows.Forms.NumericUpDown
        Me.dupBeleuchtungBisStd = New System.Windows.Forms.NumericUpDown
        Me.optBisSonntag = New System.Windows.Forms.RadioButton
        Me.optBisSamstag = New System.Windows.Forms.RadioButton
        Me.optBisFreitag = New System.Windows.Forms.RadioButton
        Me.optBisDonnerstag = New System.Windows.Forms.RadioButton
        Me.optBisMittwoch = New System.Windows.Forms.RadioButton
        Me.optBisDienstag = New System.Windows.Forms.RadioButton
        Me.optBisMontag = New System.Windows.Forms.RadioButton
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.fraBeleuchtungVon = New System.Windows.Forms.GroupBox
        Me.dupBeleuchtungVonMin = New System.Windows.Forms.NumericUpDown
        Me.dupBeleuchtungVonStd = New System.Windows.Forms.NumericUpDown
        Me.optVonSonntag = New System.Windows.Forms.RadioButton
        Me.optVonSamstag = New System.Windows.Forms.RadioButton
        Me.optVonFreitag = New System.Windows.Forms.RadioButton
        Me.optVonDonnerstag = New System.Windows.Forms.RadioButton
        Me.optVonMittwoch = New System.Windows.Forms.RadioButton
        Me.optVonDienstag = New System.Windows.Forms.RadioButton
        Me.optVonMontag = New System.Windows.Forms.RadioButton
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.cboBeleuchtung = New System.Windows.Forms.ComboBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.fraDatum = New System.Windows.Forms.GroupBox
        Me.chkSystemdatum = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtDatum = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.C1XLBook1 = New C1.C1Excel.C1XLBook
        Me.fraKonfig.SuspendLayout()
        Me.tabMünzen.SuspendLayout()
        Me.tabSperren.SuspendLayout()
        Me.fraOhneWechselgeld.SuspendLayout()
        Me.fraBeiWechselgeld.SuspendLayout()
        Me.tabSortierer.SuspendLayout()
        Me.pnlSortiereinstellung.SuspendLayout()
        Me.pnlMünzsortierung.SuspendLayout()
        CType(Me.numMaxRückgabe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMaxAnnahme, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.fraAudit.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dupAuditminuten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupAuditstunden, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraVerkaufseinstellungen.SuspendLayout()
        Me.fraKauf.SuspendLayout()
        Me.fraVend.SuspendLayout()
        Me.fraKreditsystem.SuspendLayout()
        Me.fraToken.SuspendLayout()
        CType(Me.numToken3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numToken2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numToken1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.fraBeleuchtung.SuspendLayout()
        Me.fraBeleuchtungBis.SuspendLayout()
        CType(Me.dupBeleuchtungBisMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupBeleuchtungBisStd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraBeleuchtungVon.SuspendLayout()
        CType(Me.dupBeleuchtungVonMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dupBeleuchtungVonStd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraDatum.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraKonfig
        '
        Me.fraKonfig.Controls.Add(Me.tabMünzen)
        Me.fraKonfig.Controls.Add(Me.numMaxRückgabe)
        Me.fraKonfig.Controls.Add(Me.numMaxAnnahme)
        Me.fraKonfig.Controls.Add(Me.cboTubenleermeldung)
        Me.fraKonfig.Controls.Add(Me.Label79)
        Me.fraKonfig.Controls.Add(Me.Label78)
        Me.fraKonfig.Controls.Add(Me.Label77)
        Me.fraKonfig.Controls.Add(Me.Label76)
        Me.fraKonfig.Controls.Add(Me.Label75)
        Me.fraKonfig.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.fraKonfig, "fraKonfig")
        Me.fraKonfig.Name = "fraKonfig"
        Me.fraKonfig.TabStop = False
        '
        'tabMünzen
        '
        Me.tabMünzen.Controls.Add(Me.tabSperren)
        Me.tabMünzen.Controls.Add(Me.tabSortierer)
        resources.ApplyResources(Me.tabMünzen, "tabMünzen")
        Me.tabMünzen.Name = "tabMünzen"
        Me.tabMünzen.SelectedIndex = 0
        '
        'tabSperren
        '
        Me.tabSperren.BackColor = System.Drawing.SystemColors.Control
        Me.tabSperren.Controls.Add(Me.fraOhneWechselgeld)
        Me.tabSperren.Controls.Add(Me.fraBeiWechselgeld)
        resources.ApplyResources(Me.tabSperren, "tabSperren")
        Me.tabSperren.Name = "tabSperren"
        '
        'fraOhneWechselgeld
        '
        Me.fraOhneWechselgeld.Controls.Add(Me.clbOhneWechsel)
        resources.ApplyResources(Me.fraOhneWechselgeld, "fraOhneWechselgeld")
        Me.fraOhneWechselgeld.Name = "fraOhneWechselgeld"
        Me.fraOhneWechselgeld.TabStop = False
        '
        'clbOhneWechsel
        '
        Me.clbOhneWechsel.BackColor = System.Drawing.SystemColors.Control
        Me.clbOhneWechsel.CheckOnClick = True
        Me.clbOhneWechsel.Items.AddRange(New Object() {resources.GetString("clbOhneWechsel.Items"), resources.GetString("clbOhneWechsel.Items1"), resources.GetString("clbOhneWechsel.Items2"), resources.GetString("clbOhneWechsel.Items3"), resources.GetString("clbOhneWechsel.Items4"), resources.GetString("clbOhneWechsel.Items5"), resources.GetString("clbOhneWechsel.Items6"), resources.GetString("clbOhneWechsel.Items7"), resources.GetString("clbOhneWechsel.Items8"), resources.GetString("clbOhneWechsel.Items9"), resources.GetString("clbOhneWechsel.Items10"), resources.GetString("clbOhneWechsel.Items11"), resources.GetString("clbOhneWechsel.Items12"), resources.GetString("clbOhneWechsel.Items13"), resources.GetString("clbOhneWechsel.Items14"), resources.GetString("clbOhneWechsel.Items15")})
        resources.ApplyResources(Me.clbOhneWechsel, "clbOhneWechsel")
        Me.clbOhneWechsel.Name = "clbOhneWechsel"
        '
        'fraBeiWechselgeld
        '
        Me.fraBeiWechselgeld.Controls.Add(Me.clbMitWechsel)
        resources.ApplyResources(Me.fraBeiWechselgeld, "fraBeiWechselgeld")
        Me.fraBeiWechselgeld.Name = "fraBeiWechselgeld"
        Me.fraBeiWechselgeld.TabStop = False
        Me.fraBeiWechselgeld.Tag = "0"
        '
        'clbMitWechsel
        '
        Me.clbMitWechsel.BackColor = System.Drawing.SystemColors.Control
        Me.clbMitWechsel.CheckOnClick = True
        Me.clbMitWechsel.Items.AddRange(New Object() {resources.GetString("clbMitWechsel.Items"), resources.GetString("clbMitWechsel.Items1"), resources.GetString("clbMitWechsel.Items2"), resources.GetString("clbMitWechsel.Items3"), resources.GetString("clbMitWechsel.Items4"), resources.GetString("clbMitWechsel.Items5"), resources.GetString("clbMitWechsel.Items6"), resources.GetString("clbMitWechsel.Items7"), resources.GetString("clbMitWechsel.Items8"), resources.GetString("clbMitWechsel.Items9"), resources.GetString("clbMitWechsel.Items10"), resources.GetString("clbMitWechsel.Items11"), resources.GetString("clbMitWechsel.Items12"), resources.GetString("clbMitWechsel.Items13"), resources.GetString("clbMitWechsel.Items14"), resources.GetString("clbMitWechsel.Items15")})
        resources.ApplyResources(Me.clbMitWechsel, "clbMitWechsel")
        Me.clbMitWechsel.Name = "clbMitWechsel"
        '
        'tabSortierer
        '
        Me.tabSortierer.BackColor = System.Drawing.SystemColors.Control
        Me.tabSortierer.Controls.Add(Me.pnlSortiereinstellung)
        Me.tabSortierer.Controls.Add(Me.pnlMünzsortierung)
        resources.ApplyResources(Me.tabSortierer, "tabSortierer")
        Me.tabSortierer.Name = "tabSortierer"
        '
        'pnlSortiereinstellung
        '
        Me.pnlSortiereinstellung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSortiereinstellung.Controls.Add(Me.Sortiergrid1)
        resources.ApplyResources(Me.pnlSortiereinstellung, "pnlSortiereinstellung")
        Me.pnlSortiereinstellung.Name = "pnlSortiereinstellung"
        '
        'Sortiergrid1
        '
        resources.ApplyResources(Me.Sortiergrid1, "Sortiergrid1")
        Me.Sortiergrid1.Name = "Sortiergrid1"
        '
        'pnlMünzsortierung
        '
        Me.pnlMünzsortierung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMünzsortierung.Controls.Add(Me.cboMünzsortierung)
        Me.pnlMünzsortierung.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.pnlMünzsortierung, "pnlMünzsortierung")
        Me.pnlMünzsortierung.Name = "pnlMünzsortierung"
        '
        'cboMünzsortierung
        '
        Me.cboMünzsortierung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMünzsortierung, "cboMünzsortierung")
        Me.cboMünzsortierung.Name = "cboMünzsortierung"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'numMaxRückgabe
        '
        Me.numMaxRückgabe.DecimalPlaces = 2
        Me.numMaxRückgabe.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numMaxRückgabe, "numMaxRückgabe")
        Me.numMaxRückgabe.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numMaxRückgabe.Name = "numMaxRückgabe"
        '
        'numMaxAnnahme
        '
        Me.numMaxAnnahme.DecimalPlaces = 2
        Me.numMaxAnnahme.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numMaxAnnahme, "numMaxAnnahme")
        Me.numMaxAnnahme.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numMaxAnnahme.Name = "numMaxAnnahme"
        '
        'cboTubenleermeldung
        '
        Me.cboTubenleermeldung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTubenleermeldung, "cboTubenleermeldung")
        Me.cboTubenleermeldung.Name = "cboTubenleermeldung"
        '
        'Label79
        '
        resources.ApplyResources(Me.Label79, "Label79")
        Me.Label79.Name = "Label79"
        '
        'Label78
        '
        resources.ApplyResources(Me.Label78, "Label78")
        Me.Label78.Name = "Label78"
        '
        'Label77
        '
        resources.ApplyResources(Me.Label77, "Label77")
        Me.Label77.Name = "Label77"
        '
        'Label76
        '
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.Name = "Label76"
        '
        'Label75
        '
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.Name = "Label75"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.chkAutoKonfig)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'chkAutoKonfig
        '
        resources.ApplyResources(Me.chkAutoKonfig, "chkAutoKonfig")
        Me.chkAutoKonfig.Name = "chkAutoKonfig"
        '
        'fraAudit
        '
        Me.fraAudit.Controls.Add(Me.Panel1)
        Me.fraAudit.Controls.Add(Me.optOffline)
        Me.fraAudit.Controls.Add(Me.optOnline)
        resources.ApplyResources(Me.fraAudit, "fraAudit")
        Me.fraAudit.Name = "fraAudit"
        Me.fraAudit.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.dupAuditminuten)
        Me.Panel1.Controls.Add(Me.dupAuditstunden)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label25)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dupAuditminuten
        '
        Me.dupAuditminuten.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.dupAuditminuten, "dupAuditminuten")
        Me.dupAuditminuten.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupAuditminuten.Name = "dupAuditminuten"
        '
        'dupAuditstunden
        '
        Me.dupAuditstunden.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.dupAuditstunden, "dupAuditstunden")
        Me.dupAuditstunden.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupAuditstunden.Name = "dupAuditstunden"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'optOffline
        '
        resources.ApplyResources(Me.optOffline, "optOffline")
        Me.optOffline.Name = "optOffline"
        '
        'optOnline
        '
        resources.ApplyResources(Me.optOnline, "optOnline")
        Me.optOnline.Name = "optOnline"
        '
        'fraVerkaufseinstellungen
        '
        Me.fraVerkaufseinstellungen.Controls.Add(Me.fraKauf)
        Me.fraVerkaufseinstellungen.Controls.Add(Me.fraVend)
        resources.ApplyResources(Me.fraVerkaufseinstellungen, "fraVerkaufseinstellungen")
        Me.fraVerkaufseinstellungen.Name = "fraVerkaufseinstellungen"
        Me.fraVerkaufseinstellungen.TabStop = False
        '
        'fraKauf
        '
        Me.fraKauf.Controls.Add(Me.optRückgabe)
        Me.fraKauf.Controls.Add(Me.optKaufzwang)
        resources.ApplyResources(Me.fraKauf, "fraKauf")
        Me.fraKauf.Name = "fraKauf"
        Me.fraKauf.TabStop = False
        '
        'optRückgabe
        '
        resources.ApplyResources(Me.optRückgabe, "optRückgabe")
        Me.optRückgabe.Name = "optRückgabe"
        '
        'optKaufzwang
        '
        resources.ApplyResources(Me.optKaufzwang, "optKaufzwang")
        Me.optKaufzwang.Name = "optKaufzwang"
        '
        'fraVend
        '
        Me.fraVend.Controls.Add(Me.optMulti)
        Me.fraVend.Controls.Add(Me.optSingle)
        resources.ApplyResources(Me.fraVend, "fraVend")
        Me.fraVend.Name = "fraVend"
        Me.fraVend.TabStop = False
        '
        'optMulti
        '
        resources.ApplyResources(Me.optMulti, "optMulti")
        Me.optMulti.Name = "optMulti"
        '
        'optSingle
        '
        resources.ApplyResources(Me.optSingle, "optSingle")
        Me.optSingle.Name = "optSingle"
        '
        'fraKreditsystem
        '
        Me.fraKreditsystem.Controls.Add(Me.fraToken)
        Me.fraKreditsystem.Controls.Add(Me.Label73)
        Me.fraKreditsystem.Controls.Add(Me.cboVorwahlzeit)
        Me.fraKreditsystem.Controls.Add(Me.Label74)
        Me.fraKreditsystem.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.fraKreditsystem, "fraKreditsystem")
        Me.fraKreditsystem.Name = "fraKreditsystem"
        Me.fraKreditsystem.TabStop = False
        '
        'fraToken
        '
        Me.fraToken.Controls.Add(Me.numToken3)
        Me.fraToken.Controls.Add(Me.numToken2)
        Me.fraToken.Controls.Add(Me.numToken1)
        Me.fraToken.Controls.Add(Me.Label84)
        Me.fraToken.Controls.Add(Me.Label85)
        Me.fraToken.Controls.Add(Me.Label82)
        Me.fraToken.Controls.Add(Me.Label83)
        Me.fraToken.Controls.Add(Me.Label80)
        Me.fraToken.Controls.Add(Me.Label81)
        resources.ApplyResources(Me.fraToken, "fraToken")
        Me.fraToken.Name = "fraToken"
        Me.fraToken.TabStop = False
        '
        'numToken3
        '
        Me.numToken3.DecimalPlaces = 2
        Me.numToken3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numToken3, "numToken3")
        Me.numToken3.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numToken3.Name = "numToken3"
        '
        'numToken2
        '
        Me.numToken2.DecimalPlaces = 2
        Me.numToken2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numToken2, "numToken2")
        Me.numToken2.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numToken2.Name = "numToken2"
        '
        'numToken1
        '
        Me.numToken1.DecimalPlaces = 2
        Me.numToken1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.numToken1, "numToken1")
        Me.numToken1.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numToken1.Name = "numToken1"
        '
        'Label84
        '
        resources.ApplyResources(Me.Label84, "Label84")
        Me.Label84.Name = "Label84"
        '
        'Label85
        '
        resources.ApplyResources(Me.Label85, "Label85")
        Me.Label85.Name = "Label85"
        '
        'Label82
        '
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.Name = "Label82"
        '
        'Label83
        '
        resources.ApplyResources(Me.Label83, "Label83")
        Me.Label83.Name = "Label83"
        '
        'Label80
        '
        resources.ApplyResources(Me.Label80, "Label80")
        Me.Label80.Name = "Label80"
        '
        'Label81
        '
        resources.ApplyResources(Me.Label81, "Label81")
        Me.Label81.Name = "Label81"
        '
        'Label73
        '
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        '
        'cboVorwahlzeit
        '
        Me.cboVorwahlzeit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboVorwahlzeit, "cboVorwahlzeit")
        Me.cboVorwahlzeit.Name = "cboVorwahlzeit"
        '
        'Label74
        '
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.Name = "Label74"
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.cboKreditsystem)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cboKreditsystem
        '
        Me.cboKreditsystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKreditsystem, "cboKreditsystem")
        Me.cboKreditsystem.Name = "cboKreditsystem"
        '
        'fraBeleuchtung
        '
        Me.fraBeleuchtung.Controls.Add(Me.fraBeleuchtungBis)
        Me.fraBeleuchtung.Controls.Add(Me.fraBeleuchtungVon)
        Me.fraBeleuchtung.Controls.Add(Me.cboBeleuchtung)
        Me.fraBeleuchtung.Controls.Add(Me.Label39)
        resources.ApplyResources(Me.fraBeleuchtung, "fraBeleuchtung")
        Me.fraBeleuchtung.Name = "fraBeleuchtung"
        Me.fraBeleuchtung.TabStop = False
        '
        'fraBeleuchtungBis
        '
        Me.fraBeleuchtungBis.Controls.Add(Me.dupBeleuchtungBisMin)
        Me.fraBeleuchtungBis.Controls.Add(Me.dupBeleuchtungBisStd)
        Me.fraBeleuchtungBis.Controls.Add(Me.optBisSonntag)
        Me.fraBeleuchtungBis.Controls.Add(Me.optBisSamstag)
        Me.fraBeleuchtungBis.Controls.Add(Me.optBisFreitag)
        Me.fraBeleuchtungBis.Controls.Add(Me.optBisDonnerstag)
        Me.fraBeleuchtungBis.Controls.Add(Me.optBisMittwoch)
        Me.fraBeleuchtungBis.Controls.Add(Me.optBisDienstag)
        Me.fraBeleuchtungBis.Controls.Add(Me.optBisMontag)
        Me.fraBeleuchtungBis.Controls.Add(Me.Label40)
        Me.fraBeleuchtungBis.Controls.Add(Me.Label44)
        Me.fraBeleuchtungBis.Controls.Add(Me.Label45)
        resources.ApplyResources(Me.fraBeleuchtungBis, "fraBeleuchtungBis")
        Me.fraBeleuchtungBis.Name = "fraBeleuchtungBis"
        Me.fraBeleuchtungBis.TabStop = False
        '
        'dupBeleuchtungBisMin
        '
        Me.dupBeleuchtungBisMin.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.dupBeleuchtungBisMin, "dupBeleuchtungBisMin")
        Me.dupBeleuchtungBisMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupBeleuchtungBisMin.Name = "dupBeleuchtungBisMin"
        '
        'dupBeleuchtungBisStd
        '
        Me.dupBeleuchtungBisStd.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.dupBeleuchtungBisStd, "dupBeleuchtungBisStd")
        Me.dupBeleuchtungBisStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupBeleuchtungBisStd.Name = "dupBeleuchtungBisStd"
        '
        'optBisSonntag
        '
        resources.ApplyResources(Me.optBisSonntag, "optBisSonntag")
        Me.optBisSonntag.Name = "optBisSonntag"
        '
        'optBisSamstag
        '
        resources.ApplyResources(Me.optBisSamstag, "optBisSamstag")
        Me.optBisSamstag.Name = "optBisSamstag"
        '
        'optBisFreitag
        '
        resources.ApplyResources(Me.optBisFreitag, "optBisFreitag")
        Me.optBisFreitag.Name = "optBisFreitag"
        '
        'optBisDonnerstag
        '
        resources.ApplyResources(Me.optBisDonnerstag, "optBisDonnerstag")
        Me.optBisDonnerstag.Name = "optBisDonnerstag"
        '
        'optBisMittwoch
        '
        resources.ApplyResources(Me.optBisMittwoch, "optBisMittwoch")
        Me.optBisMittwoch.Name = "optBisMittwoch"
        '
        'optBisDienstag
        '
        resources.ApplyResources(Me.optBisDienstag, "optBisDienstag")
        Me.optBisDienstag.Name = "optBisDienstag"
        '
        'optBisMontag
        '
        resources.ApplyResources(Me.optBisMontag, "optBisMontag")
        Me.optBisMontag.Name = "optBisMontag"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'fraBeleuchtungVon
        '
        Me.fraBeleuchtungVon.Controls.Add(Me.dupBeleuchtungVonMin)
        Me.fraBeleuchtungVon.Controls.Add(Me.dupBeleuchtungVonStd)
        Me.fraBeleuchtungVon.Controls.Add(Me.optVonSonntag)
        Me.fraBeleuchtungVon.Controls.Add(Me.optVonSamstag)
        Me.fraBeleuchtungVon.Controls.Add(Me.optVonFreitag)
        Me.fraBeleuchtungVon.Controls.Add(Me.optVonDonnerstag)
        Me.fraBeleuchtungVon.Controls.Add(Me.optVonMittwoch)
        Me.fraBeleuchtungVon.Controls.Add(Me.optVonDienstag)
        Me.fraBeleuchtungVon.Controls.Add(Me.optVonMontag)
        Me.fraBeleuchtungVon.Controls.Add(Me.Label41)
        Me.fraBeleuchtungVon.Controls.Add(Me.Label42)
        Me.fraBeleuchtungVon.Controls.Add(Me.Label43)
        resources.ApplyResources(Me.fraBeleuchtungVon, "fraBeleuchtungVon")
        Me.fraBeleuchtungVon.Name = "fraBeleuchtungVon"
        Me.fraBeleuchtungVon.TabStop = False
        '
        'dupBeleuchtungVonMin
        '
        Me.dupBeleuchtungVonMin.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.dupBeleuchtungVonMin, "dupBeleuchtungVonMin")
        Me.dupBeleuchtungVonMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.dupBeleuchtungVonMin.Name = "dupBeleuchtungVonMin"
        '
        'dupBeleuchtungVonStd
        '
        Me.dupBeleuchtungVonStd.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.dupBeleuchtungVonStd, "dupBeleuchtungVonStd")
        Me.dupBeleuchtungVonStd.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.dupBeleuchtungVonStd.Name = "dupBeleuchtungVonStd"
        '
        'optVonSonntag
        '
        resources.ApplyResources(Me.optVonSonntag, "optVonSonntag")
        Me.optVonSonntag.Name = "optVonSonntag"
        '
        'optVonSamstag
        '
        resources.ApplyResources(Me.optVonSamstag, "optVonSamstag")
        Me.optVonSamstag.Name = "optVonSamstag"
        '
        'optVonFreitag
        '
        resources.ApplyResources(Me.optVonFreitag, "optVonFreitag")
        Me.optVonFreitag.Name = "optVonFreitag"
        '
        'optVonDonnerstag
        '
        resources.ApplyResources(Me.optVonDonnerstag, "optVonDonnerstag")
        Me.optVonDonnerstag.Name = "optVonDonnerstag"
        '
        'optVonMittwoch
        '
        resources.ApplyResources(Me.optVonMittwoch, "optVonMittwoch")
        Me.optVonMittwoch.Name = "optVonMittwoch"
        '
        'optVonDienstag
        '
        resources.ApplyResources(Me.optVonDienstag, "optVonDienstag")
        Me.optVonDienstag.Name = "optVonDienstag"
        '
        'optVonMontag
        '
        resources.ApplyResources(Me.optVonMontag, "optVonMontag")
        Me.optVonMontag.Name = "optVonMontag"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'cboBeleuchtung
        '
        Me.cboBeleuchtung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboBeleuchtung, "cboBeleuchtung")
        Me.cboBeleuchtung.Name = "cboBeleuchtung"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'fraDatum
        '
        Me.fraDatum.Controls.Add(Me.chkSystemdatum)
        Me.fraDatum.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.fraDatum, "fraDatum")
        Me.fraDatum.Name = "fraDatum"
        Me.fraDatum.TabStop = False
        '
        'chkSystemdatum
        '
        resources.ApplyResources(Me.chkSystemdatum, "chkSystemdatum")
        Me.chkSystemdatum.Name = "chkSystemdatum"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtDatum)
        Me.Panel2.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'txtDatum
        '
        Me.txtDatum.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtDatum, "txtDatum")
        Me.txtDatum.Name = "txtDatum"
        Me.txtDatum.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Allgemein
        '
        Me.Controls.Add(Me.fraDatum)
        Me.Controls.Add(Me.fraKonfig)
        Me.Controls.Add(Me.fraAudit)
        Me.Controls.Add(Me.fraVerkaufseinstellungen)
        Me.Controls.Add(Me.fraKreditsystem)
        Me.Controls.Add(Me.fraBeleuchtung)
        Me.Name = "Allgemein"
        resources.ApplyResources(Me, "$this")
        Me.fraKonfig.ResumeLayout(False)
        Me.tabMünzen.ResumeLayout(False)
        Me.tabSperren.ResumeLayout(False)
        Me.fraOhneWechselgeld.ResumeLayout(False)
        Me.fraBeiWechselgeld.ResumeLayout(False)
        Me.tabSortierer.ResumeLayout(False)
        Me.pnlSortiereinstellung.ResumeLayout(False)
        Me.pnlMünzsortierung.ResumeLayout(False)
        CType(Me.numMaxRückgabe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMaxAnnahme, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.fraAudit.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dupAuditminuten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupAuditstunden, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraVerkaufseinstellungen.ResumeLayout(False)
        Me.fraKauf.ResumeLayout(False)
        Me.fraVend.ResumeLayout(False)
        Me.fraKreditsystem.ResumeLayout(False)
        Me.fraKreditsystem.PerformLayout()
        Me.fraToken.ResumeLayout(False)
        CType(Me.numToken3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numToken2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numToken1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.fraBeleuchtung.ResumeLayout(False)
        Me.fraBeleuchtungBis.ResumeLayout(False)
        CType(Me.dupBeleuchtungBisMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupBeleuchtungBisStd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraBeleuchtungVon.ResumeLayout(False)
        CType(Me.dupBeleuchtungVonMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dupBeleuchtungVonStd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraDatum.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
